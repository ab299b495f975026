/*
 * Drives the Julia set form through its private controls, found by reflection, and compares the
 * drawn bitmap with the palette bitmaps in the resources. The form tests fill text boxes, pick a
 * method and palette by combo text, click Draw and read the canvas image; the ColorMap and
 * JuliaPainter checks call those types directly. Both evaluation methods must give the same
 * pixels, and unknown values must throw plain Exceptions with set messages.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace JuliaSet.Tests {
    public class JuliaSetTests {
        /// <summary>
        /// Reads a private instance field by name; a wrong name makes GetField return null, so the
        /// cast call throws NullReferenceException.
        /// </summary>
        private static T Field<T>(object owner, string name) {
            return (T)owner.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner);
        }

        /// <summary>
        /// Combo boxes are set through Text, so a label that matches no list item still reaches the
        /// draw, as the last test relies on.
        /// </summary>
        private static Bitmap Draw(frmMain form, string method, string palette) {
            Field<ComboBox>(form, "cbxEvaluationMethod").Text = method;
            Field<ComboBox>(form, "cbxPalette").Text = palette;
            Field<Button>(form, "btnDraw").PerformClick();
            return (Bitmap)Field<PictureBox>(form, "pbxCanvas").Image;
        }

        [Fact]
        public void DrawFillsTheCanvasFromThePaletteAlikeForBothMethods() {
            using (var form = new frmMain()) {
                form.Show();
                Field<TextBox>(form, "tbxLeft").Text = "-0.1";
                Field<TextBox>(form, "tbxRight").Text = "0.1";
                Field<TextBox>(form, "tbxMaxIterations").Text = "60";
                // The window from -0.1 to 0.1 must yield both limit points and several escape
                // colours, as the asserts below require.
                Bitmap complex = Draw(form, "Complex (slower)", "Purple-Black");
                Bitmap map = Properties.Resources.map_blackPurple;

                Assert.Equal(Field<PictureBox>(form, "pbxCanvas").Size, complex.Size);
                ProgressBar progress = Field<ProgressBar>(form, "pbDrawingProgress");
                // A finished draw leaves the progress bar at its maximum.
                Assert.Equal(progress.Maximum, progress.Value);
                var mapColours = Enumerable.Range(0, map.Width).Select(x => map.GetPixel(x, 0).ToArgb()).ToList();
                var drawn = Enumerable.Range(0, complex.Width * complex.Height)
                    .Select(n => complex.GetPixel(n % complex.Width, n / complex.Width).ToArgb()).ToList();
                // Every pixel must come from row 0 of the palette strip, and at least one must be
                // its last colour, the one given to points that never escape.
                Assert.All(drawn, colour => Assert.Contains(colour, mapColours));
                Assert.Contains(mapColours.Last(), drawn);
                Assert.True(drawn.Distinct().Count() > 2);

                Bitmap doubles = Draw(form, "Doubles (faster)", "Purple-Black");
                // The doubles method must reproduce the complex method pixel for pixel, compared
                // in row-major order.
                Assert.Equal(drawn, Enumerable.Range(0, doubles.Width * doubles.Height)
                    .Select(n => doubles.GetPixel(n % doubles.Width, n / doubles.Width).ToArgb()).ToList());
            }
        }

        [Fact]
        public void PointsThatStayWithinModulusTwoGetTheLimitColourInBothMethods() {
            using (var form = new frmMain()) {
                form.Show();
                // With c = -1.5 the orbit of 0 passes -1.5 (squared modulus 2.25) and stays bounded.
                Field<TextBox>(form, "tbxStartX").Text = "-1.5";
                Field<TextBox>(form, "tbxStartY").Text = "0";
                // Left and Top of 0 put the top-left pixel at the origin, so pixel (0, 0) follows
                // the orbit of 0.
                Field<TextBox>(form, "tbxLeft").Text = "0";
                Field<TextBox>(form, "tbxTop").Text = "0";
                Field<TextBox>(form, "tbxMaxIterations").Text = "60";
                Bitmap map = Properties.Resources.map_blueYellow;

                foreach (string method in new[] { "Complex (slower)", "Doubles (faster)" })
                    Assert.Equal(map.GetPixel(map.Width - 1, 0), Draw(form, method, "Blue-Yellow").GetPixel(0, 0));
            }
        }

        [Fact]
        public void GetColorGivesLimitPointsTheLastColourAndScalesOnlyNarrowMaps() {
            var colorMap = new ColorMap(DrawPalette.dpBlueYellow);
            Bitmap map = Properties.Resources.map_blueYellow;

            Assert.Equal(map.GetPixel(map.Width - 1, 0), colorMap.GetColor(1000, 1000));
            // 256 columns over 1000 iterations: iteration 500 reads column 128.
            Assert.Equal(map.GetPixel(128, 0), colorMap.GetColor(500, 1000));
            // With 100 iterations, fewer than the 256 columns, the iteration count is used as the
            // column directly.
            Assert.Equal(map.GetPixel(50, 0), colorMap.GetColor(50, 100));
        }

        [Fact]
        public void UnknownPaletteAndEvaluationModeThrow() {
            Assert.Equal("Unknown palette.", Assert.Throws<Exception>(() => new ColorMap((DrawPalette)99)).Message);

            var painter = new JuliaPainter();
            painter.m_Settings.m_EvalMode = (EvalMode)99;
            using (var progress = new ProgressBar())
                Assert.Equal("Unknown evaluation mode.", Assert.Throws<Exception>(() => painter.DrawToInternalBitmap(progress)).Message);

            using (var form = new frmMain()) {
                form.Show();
                Assert.Equal("Unknown palette name.", Assert.Throws<Exception>(() => Draw(form, "Doubles (faster)", "Rainbow")).Message);
                // A label one letter off from the valid one gives a different message from the
                // painter's own unknown-mode check.
                Assert.Equal("Invalid evaluation mode value", Assert.Throws<Exception>(() => Draw(form, "Double (faster)", "Blue-Yellow")).Message);
            }
        }
    }
}
