using System;
using System.Drawing;
using BYOBServiceInputSets;

namespace BYOBServiceLibrary
{
    /// <summary>
    /// The deck member of the animation family. It keeps CircularColumnAnimation's data handling,
    /// colour scale and chart (girderspacing takes the place of totaldepth) and draws the section
    /// as a slab: one horizontal band per element from the exposed top surface down, coloured on
    /// the same 25-band scale, with a row of bars at the cover depth that turn red from corrosion
    /// onset.
    /// </summary>
    public class Deck_Drawing : CircularColumnAnimation
    {
        private const int SlabWidth = 370;

        public override void showdeck(Graphics ControlGraphics)
        {
            // As in the other drawings, the initial 1x1x1 arrays draw nothing.
            if (Concentration.GetLength(2) < 2) return;
            UnitConversion converter = new UnitConversion();
            double pixelsPerMetre = (Height - 40) / TotalDepth;
            double top = 0;
            for (int layer = 0; layer < Depth.Length && top < Height - 40; layer++)
            {
                // animation_Values runs from the surface down; Depth is in the stored order.
                double thickness = Depth[Depth.Length - 1 - layer] * pixelsPerMetre;
                double share = Math.Min(converter.convertFromPercentCl(metricSelected, ClpercentSelected, animation_Values[layer]) / maxConc, 1);
                double coloringG = share * 250;
                if (coloringG > 125) coloringG = 130;
                SolidBrush band = new SolidBrush(Color.FromArgb(Convert.ToInt16(125 - share * 125),
                    Convert.ToInt16(125 + coloringG), Convert.ToInt16(125 + share * 125)));
                ControlGraphics.FillRectangle(band, 10, (float)top, SlabWidth, (float)thickness + 1);
                top += thickness;
            }
        }

        protected override void showSteel(Graphics ControlGraphics)
        {
            int cover = 0;
            // coverDepth is in mm and TotalDepth in m.
            if (TotalDepth > 0) cover = Convert.ToInt16(coverDepth / TotalDepth / 1000 * (Height - 40));
            for (int x = 40; x + 20 < SlabWidth; x += 60)
            {
                if (Time < timetoCorrosion)
                {
                    ControlGraphics.FillEllipse(Brushes.White, x - 1, cover - 1, 22, 22);
                    ControlGraphics.FillEllipse(Brushes.Black, x, cover, 20, 20);
                }
                else
                {
                    ControlGraphics.FillEllipse(Brushes.OrangeRed, x, cover, 20, 20);
                }
            }
        }
    }
}
