/*
 * Runs the window that collects the drawing parameters and hands them to a JuliaPainter. The
 * constructor fills the text boxes and rebuilds both combo lists from the constants below.
 * btnDraw_Click parses each field into the painter's settings, maps the two combo texts to enum
 * values, draws on the UI thread and shows the resulting bitmap in the canvas.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace JuliaSet {
    public partial class frmMain : Form {
        private JuliaPainter JPainter;

        /// <summary>
        /// Each of these strings is both a combo entry and a case label in btnDraw_Click, so
        /// editing one changes both.
        /// </summary>
        private const string cbxItem_Complex = "Complex (slower)";
        private const string cbxItem_Double = "Doubles (faster)";
        private const string cbxItem_PaletteBlueYellow = "Blue-Yellow";
        private const string cbxItem_PaletteBlackWhite = "Black-White";
        private const string cbxItem_PalettePurpleBlack = "Purple-Black";
        private const string cbxItem_PaletteGreenYellow = "Green-Yellow";

        [STAThread]
        static void Main() {
            Application.Run(new frmMain());
        }

        public frmMain() {
            InitializeComponent();
            this.tbxStartX.Text = Convert.ToString(-0.1003);
            this.tbxStartY.Text = Convert.ToString(-0.8358);
            this.tbxLeft.Text = Convert.ToString(-0.3);
            this.tbxRight.Text = Convert.ToString(0.3);
            this.tbxTop.Text = Convert.ToString(0.3);
            this.tbxBottom.Text = Convert.ToString(-0.3);
            // Clearing drops the designer's list, whose double entry reads differently from
            // cbxItem_Double and would reach the default case.
            cbxEvaluationMethod.Items.Clear();
            cbxEvaluationMethod.Items.Add(cbxItem_Complex);
            cbxEvaluationMethod.Items.Add(cbxItem_Double);
            cbxEvaluationMethod.Text = cbxItem_Complex;
            cbxPalette.Items.Clear();
            cbxPalette.Items.Add(cbxItem_PaletteBlueYellow);
            cbxPalette.Items.Add(cbxItem_PaletteBlackWhite);
            cbxPalette.Items.Add(cbxItem_PalettePurpleBlack);
            cbxPalette.Items.Add(cbxItem_PaletteGreenYellow);
            cbxPalette.Text = cbxItem_PaletteBlueYellow;
        }

        private void btnDraw_Click(object sender, EventArgs e) {
            Cursor.Current = Cursors.WaitCursor;
            // The painter is created on the first click and reused after that, so it keeps its
            // colour map and settings between draws.
            if (JPainter == null)
                JPainter = new JuliaPainter();
            JPainter.m_Settings.m_BitmapHeight = pbxCanvas.Height;
            JPainter.m_Settings.m_BitmapWidth = pbxCanvas.Width;
            // Text that does not parse makes Convert throw a FormatException, and the fields
            // assigned before it stay overwritten.
            JPainter.m_Settings.m_ViewLeft = Convert.ToDouble(tbxLeft.Text);
            JPainter.m_Settings.m_ViewRight = Convert.ToDouble(tbxRight.Text);
            JPainter.m_Settings.m_ViewTop = Convert.ToDouble(tbxTop.Text);
            JPainter.m_Settings.m_ViewBottom = Convert.ToDouble(tbxBottom.Text);
            JPainter.m_Settings.StartX = Convert.ToDouble(tbxStartX.Text);
            JPainter.m_Settings.StartY = Convert.ToDouble(tbxStartY.Text);
            JPainter.m_Settings.m_MaxIteration = Convert.ToInt32(tbxMaxIterations.Text);
            
            // The combo boxes accept typed text, so any text that does not exactly match a
            // constant reaches the default case and throws.
            switch (cbxEvaluationMethod.Text) {
                case cbxItem_Complex:
                    JPainter.m_Settings.m_EvalMode = EvalMode.emComplex;
                    break;
                case cbxItem_Double:
                    JPainter.m_Settings.m_EvalMode = EvalMode.emDouble;
                    break;
                default:
                    throw new Exception("Invalid evaluation mode value");
            }

            switch (cbxPalette.Text) {
                case cbxItem_PaletteBlueYellow:
                    JPainter.m_Settings.m_Palette = DrawPalette.dpBlueYellow;
                    break;
                case cbxItem_PaletteBlackWhite:
                    JPainter.m_Settings.m_Palette = DrawPalette.dpBlackWhite;
                    break;
                case cbxItem_PalettePurpleBlack:
                    JPainter.m_Settings.m_Palette = DrawPalette.dpPurpleBlack;
                    break;
                case cbxItem_PaletteGreenYellow:
                    JPainter.m_Settings.m_Palette = DrawPalette.dpGreenYellow;
                    break;
                default:
                    throw new Exception("Unknown palette name.");
            }
            JPainter.DrawToInternalBitmap(pbDrawingProgress);
            pbxCanvas.Image = JPainter.m_Bitmap;
            Cursor.Current = Cursors.Arrow;
        }
    }
}
