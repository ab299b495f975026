/*
 * Maps an iteration count to a colour by reading the top row of a gradient bitmap taken from
 * embedded resources. The constructor picks the bitmap, GetColor samples one pixel per call, and
 * Dispose releases the bitmap, so GetColor must not follow Dispose.
 */
using System;
using System.Drawing;

namespace JuliaSet
{
    enum DrawPalette
    {
        dpBlueYellow,
        dpBlackWhite,
        dpPurpleBlack,
        dpGreenYellow
    };

    class ColorMap : IDisposable
    {
        private Bitmap m_ColorMap;

        public ColorMap()
        {
            m_ColorMap = Properties.Resources.map_blueYellow;
        }

        public ColorMap(DrawPalette Palette)
        {
            switch (Palette)
            {
                case DrawPalette.dpBlackWhite:
                    m_ColorMap = Properties.Resources.map_blackWhite;
                    break;

                case DrawPalette.dpBlueYellow:
                    m_ColorMap = Properties.Resources.map_blueYellow;
                    break;

                case DrawPalette.dpGreenYellow:
                    m_ColorMap = Properties.Resources.map_greenYellow;
                    break;

                case DrawPalette.dpPurpleBlack:
                    m_ColorMap = Properties.Resources.map_blackPurple;
                    break;

                default:
                    // Any value outside the four named palettes fails here rather than leaving the
                    // bitmap null.
                    throw new Exception("Unknown palette.");
            }
        }

        public Color GetColor(int iteration, int maxIterations)
        {
            int c = iteration;

            // A count equal to the limit gets the last pixel of the row.
            if (iteration == maxIterations)
                return m_ColorMap.GetPixel(m_ColorMap.Width - 1, 0);
            else
            {
                // Width 256, maxIterations 1000, iteration 500 gives column 128; a map at least
                // maxIterations wide uses the count directly as the column.
                if (m_ColorMap.Width < maxIterations)
                    c = (int)((double)iteration / maxIterations * m_ColorMap.Width); // stretch the color map over iterations

                return m_ColorMap.GetPixel(c, 0);
            }
        }

        public void Dispose()
        {
            m_ColorMap.Dispose();
        }
    }
}
