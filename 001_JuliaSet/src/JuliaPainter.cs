/*
 * Renders a Julia set into a bitmap: each pixel maps to a point in the view rectangle, is iterated
 * under z = z² + c with c taken from StartX and StartY, and gets a colour by its iteration count
 * through a ColorMap. Callers set the PainterSettings fields first and then call
 * DrawToInternalBitmap, which reads them fresh and fills m_Bitmap one column at a time. Evaluate
 * picks one of two routines by m_EvalMode, and each returns a count from 0 to m_MaxIteration.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace JuliaSet {
    class PainterSettings {
        public int m_BitmapWidth;
        public int m_BitmapHeight;
        public double m_ViewLeft;
        public double m_ViewRight;
        public double m_ViewTop;
        public double m_ViewBottom;
        public int m_MaxIteration;
        public double StartX;
        public double StartY;
        public EvalMode m_EvalMode;
        public DrawPalette m_Palette;

        public double ViewWidth {
            get { return (m_ViewRight - m_ViewLeft); }
        }

        public double ViewHeight {
            get { return (m_ViewTop - m_ViewBottom); }
        }
    }

    class JuliaPainter {
        public ColorMap m_ColorMap;
        public PainterSettings m_Settings;
        public Bitmap m_Bitmap;
        
        /// <summary>
        /// Defaults are a 100×100 bitmap over [-1, 1] on both axes, the double routine, 1024
        /// iterations and blue-yellow, while StartX and StartY stay 0, which makes c zero.
        /// </summary>
        public JuliaPainter() {
            m_Settings = new PainterSettings();
            m_Settings.m_BitmapWidth = 100;
            m_Settings.m_BitmapHeight = 100;
            m_Settings.m_ViewLeft = -1.0;
            m_Settings.m_ViewRight = 1.0;
            m_Settings.m_ViewTop = 1.0;
            m_Settings.m_ViewBottom = -1.0;
            m_Settings.m_EvalMode = EvalMode.emDouble;
            m_Settings.m_MaxIteration = 1024;
            m_Settings.m_Palette = DrawPalette.dpBlueYellow;
        }

        public void DrawToInternalBitmap(ProgressBar pbProgress) {
            // The old colour map is disposed and a new one is built from the current palette, so a
            // palette change takes effect on every draw.
            if (m_ColorMap != null)
                m_ColorMap.Dispose();
            m_ColorMap = new ColorMap(m_Settings.m_Palette);
            m_Bitmap = new Bitmap(
                m_Settings.m_BitmapWidth,
                m_Settings.m_BitmapHeight
            );

            pbProgress.Minimum = 0;
            // Progress counts columns, so with a width of 100 the bar steps at columns 0, 20, 40,
            // 60 and 80.
            pbProgress.Maximum = m_Settings.m_BitmapWidth;
            pbProgress.Step = 20;
            pbProgress.Value = 0;
            // Size of one pixel in view units: a view width of 2.0 over 100 pixels gives 0.02, so
            // column 0 samples x = -1.0 and column 99 samples x = 0.98, and the right and bottom
            // edges are never sampled.
            double deltaX = m_Settings.ViewWidth / m_Settings.m_BitmapWidth;
            double deltaY = m_Settings.ViewHeight / m_Settings.m_BitmapHeight;
            double x = m_Settings.m_ViewLeft;
            double y = m_Settings.m_ViewTop;
            int colorIndex;
            for (int i = 0; i < m_Settings.m_BitmapWidth; i++) {
                for (int j = 0; j < m_Settings.m_BitmapHeight; j++) {
                    colorIndex = Evaluate(x, y);
                    m_Bitmap.SetPixel(i, j, m_ColorMap.GetColor(colorIndex, m_Settings.m_MaxIteration));
                    y -= deltaY;
                }
                y = m_Settings.m_ViewTop;
                x += deltaX;
                if (i % 20 == 0) {
                    pbProgress.PerformStep();
                    Application.DoEvents();
                }
            }
            // This fills the bar whatever the width, since the steps of 20 seldom land exactly on
            // Maximum.
            pbProgress.Value = pbProgress.Maximum;
        }

        private int Evaluate(double x, double y) {
            switch (m_Settings.m_EvalMode) {
                case EvalMode.emDouble:
                    return DoEvalDouble(x, y);
                case EvalMode.emComplex:
                    return DoEvalComplex(x, y);
                default:
                    throw new Exception("Unknown evaluation mode.");
            }
        }

        /// <summary>
        /// Returns the iteration count, from 0 to m_MaxIteration. z starts at the pixel and c is
        /// the fixed constant. A pixel whose squared modulus already reaches 4.0 returns 0.
        /// </summary>
        private int DoEvalComplex(double x, double y) {
            int i = 0;
            ComplexNumber z = new ComplexNumber(x, y);
            ComplexNumber c = new ComplexNumber(m_Settings.StartX, m_Settings.StartY);
            while (i < m_Settings.m_MaxIteration && z.SqrMod < 4.0) {
                i++;
                z = z * z + c;
            }
            return i;
        }

        private int DoEvalDouble(double x, double y) {
            double cx = m_Settings.StartX;
            double cy = m_Settings.StartY;
            double zx = x;
            double zy = y;
            int i = 0;
            while (i < m_Settings.m_MaxIteration && ((zx * zx + zy * zy) < 4.0)) {
                // Both squares are taken before zy is overwritten, and zy is updated while zx
                // still holds its old value. Reversing the order would mix new and old parts. For
                // example, z = (0.5, 0.5) with c = 0 gives zy = 0.5 and zx = 0.25 - 0.25 = 0.
                double ysqr = zy * zy;
                double xsqr = zx * zx;
                zy = 2.0 * zy * zx + cy;
                zx = xsqr - ysqr + cx;
                i++;
            }
            return i;
        }
    }
}
