/*
 * Paints the layers of a frequency-coordination graph onto two GDI+ surfaces, one for the VHF band
 * and one for the UHF band. Both use graph units in which X is frequency in MHz and Y runs from 0
 * at the baseline to -intTop at the far edge. DrawGraphElements is the entry point for each redraw
 * and calls the private painters in a fixed order, so later layers cover earlier ones. Every
 * painter reads its data from the shared clsCoordination singleton, and its colours and on/off
 * switches from the application settings. The static Graph_ShowModelRanges is called on its own to
 * add one make and model's tuning ranges as short lines at small negative Y offsets.
 */
using System;
using System.Drawing;
using System.Linq;

namespace DRALAVIA
{
    #region Main Graph Class

    #region Public Methods

    // Added disposing method because of GDI+ errors
    public class clsGraphDraw : IDisposable
    {
        #region Private Fields
        /// <summary>
        /// Obtained from GetSingleton, so every painter here reads the same coordination state
        /// (collections, broadcast type, colour-carrier flag) that the rest of the program works
        /// on.
        /// </summary>
        clsCoordination Coord = clsCoordination.GetSingleton();
        #endregion
       /// <summary>
       /// GDI+ draws any pen thinner than one device pixel as a one-pixel line, so this width keeps
       /// every line hairline-thin whatever scale transform the graph surfaces carry.
       /// </summary>
       private const float PEN_THIN_LINE = 0.000000001F;

        #region IDisposable Members

        public void Dispose()
        {
            Coord = null;
            Dispose(true);
            // Stops the finalizer from running a second cleanup once Dispose has been called
            // explicitly.
            GC.SuppressFinalize(this);
        }

        #endregion

        /// <summary>
        /// Coord is touched only on the disposing path. When the finalizer calls this with false,
        /// other managed objects may already have been finalized, so nothing is released there.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (disposing && Coord != null)
            {
                Coord.Dispose();
            }
        }

        //destructor
        ~clsGraphDraw()
        {
            Dispose(false);
        }

        /// <summary>
        /// The order is the painting order. Active zones and DTV fills go first as backgrounds,
        /// then channel lines and 600 MHz blocks, then carrier and frequency lines, and IMD bars
        /// and the sweep trace end up on top.
        /// </summary>
        internal void DrawGraphElements(int intTop, Graphics picVHF, Graphics picUHF)
        {
            Graph_DisplayActiveSpectrumZones(intTop, picVHF, picUHF);
            Graph_DisplayDTVChannels(intTop, picVHF, picUHF);
            Graph_DisplayTVChannelLines(intTop, picVHF, picUHF);
            Graph_Display_600MHzBlocks(intTop, picUHF);
            Graph_DisplayNTSCChannels(intTop, picVHF, picUHF);
            Graph_DisplayCoordinationFreqs(intTop, picVHF, picUHF);
            Graph_DisplayIMDHits(picVHF, picUHF);
            Graph_DisplaySweepData(intTop, picVHF, picUHF);
            Graph_Highlight_Freqs();
            Graph_DisplaySquelchLine(intTop, picUHF);
        }

        private void Graph_Display_600MHzBlocks(int intTop, Graphics picUHF)
        {
            // The 600 MHz blocks are shown only for the CELLULAR analog type.
            if (Coord.AnalogBroadcastType == clsCoordination.Analog_Broadcast_Type.CELLULAR)
            {

                // ToList builds a list from CellularBlocks at this moment and the loop walks that
                // list. Each block is then drawn twice, once for each of its start frequencies.
                foreach (clsCellularBlock BlockItem in Coord.CellularBlocks.ToList())
                {
                    ShowBlock(BlockItem, intTop, picUHF);
                }
            }
        }

        /// <summary>
        /// Both halves of a block share the colour and short name and differ only in their start
        /// frequency.
        /// </summary>
        private void ShowBlock(clsCellularBlock item, int intTop, Graphics picUHF)
        {
            ShowBlock(item.LowStart, item.Color, item.ShortName.ToString(), intTop, picUHF);
            ShowBlock(item.HighStart, item.Color, item.ShortName.ToString(), intTop, picUHF);
        }

        /// <summary>
        /// Paints one 5 MHz coloured strip across the top third of the band with the block's name
        /// inside it. For example, with Start 617 and intTop 90 the strip covers X 617 to 622 and Y
        /// -90 to -60.
        /// </summary>
        private void ShowBlock(decimal Start, Color BlockColor, string BlockName, int intTop, Graphics picUHF)
        {
            float Channel623 = (float)Start;
            float Channel624 = Channel623 + 5F; //each block is 5.0 MHz wide

            // The strip is the top third of the band, also when intTop is below 3.
            float BlockYOffset = intTop / 3F;

            picUHF.FillRectangle(new SolidBrush(BlockColor), Channel623, -intTop, 5F, BlockYOffset);
            // The label's X is Start plus a third of the 5 MHz width. For Start 617 that is
            // 618.67, and Convert.ToInt32 rounds it to 619. Its Y is the strip's top edge.
            DrawLabel(picUHF, BlockName, new Font("Arial", 2F), new SolidBrush(Color.Black), new Point(Convert.ToInt32((Channel624 - Channel623) / 3F + Channel623), -intTop));
        }

        /// <summary>
        /// Draws text in graph units, scaled with the graph. The text goes through a path because
        /// Mono's GDI+ leaves the Graphics unusable after drawing a font under the graph's steep scale.
        /// </summary>
        private static void DrawLabel(Graphics Graph, string Text, Font Font, Brush Brush, Point At)
        {
            using (var Label = new System.Drawing.Drawing2D.GraphicsPath())
            {
                // AddString takes the em size in path units, so points are converted with DpiY/72:
                // a 2 pt font at 96 DPI gives 2.67. FillPath then maps the path through the
                // Graphics transform, so the text grows and shrinks with the graph.
                Label.AddString(Text, Font.FontFamily, (int)Font.Style, Font.SizeInPoints * Graph.DpiY / 72F, At, StringFormat.GenericDefault);
                Graph.FillPath(Brush, Label);
            }
        }

        internal static void Graph_ShowModelRanges(string Make, string Model, Graphics picVHF, Graphics picUHF)
        {
            // The whole feature is switched off by the GraphModelFreqRange setting, and then
            // nothing is drawn.
            if (!Properties.Settings.Default.GraphModelFreqRange)
            {
                return;
            }

            // Make and Model must both match exactly. Sorting by LowerRangeLimit assigns the Y
            // offsets and fallback colours in frequency order.
            var MakeModelRanges = from Systems in Program.PresetModels.ToList()
                                  where Systems.Make == Make && Systems.Model == Model
                                  orderby Systems.LowerRangeLimit
                                  select Systems;

            if (MakeModelRanges.Count() > 0)
            {
                Color Mycolor = new Color();
                try
                {
                    int intNewOffset = -5;
                    int y = 0;
                    foreach (var RangeItem in MakeModelRanges)
                    {
                        //Color From Database or Electronic Color Codes
                        if (RangeItem.Color.ToArgb() == 0)
                        {
                            // A colour whose ARGB value is 0 counts as no stored colour. The
                            // fallback comes from ElectronicColorCode, indexed by the range's
                            // position y in the sorted list.
                            Mycolor = Program.ElectronicColorCode(y);
                        }
                        else
                        {
                            Mycolor = RangeItem.Color;
                        }

                        using (Pen pen = new Pen(Mycolor, PEN_THIN_LINE))
                        {
                            Point a = new Point();
                            Point b = new Point();
                            int intOffset = 0;

                            // Offsets cycle -4, -3, -2, -1 and back to -4. Starting from -5, the
                            // first range gets -4, the fifth gets -4 again, and the sixth gets -3,
                            // so neighbouring ranges sit on different rows.
                            intNewOffset = intNewOffset == -1 ? -4 : (intNewOffset += 1);
                            intOffset = intNewOffset;
                            a.Y = intOffset;
                            b.Y = intOffset;

                            // Convert.ToInt32 rounds to the nearest whole MHz, and halves go to
                            // the even value, so 470.5 becomes 470. Range ends are therefore drawn
                            // only to 1 MHz precision.
                            a.X = Convert.ToInt32(RangeItem.LowerRangeLimit);
                            b.X = Convert.ToInt32(RangeItem.UpperRangeLimit);

                            //Display Range on Graph
                            if (RangeItem.isUHF)
                            {
                                picUHF.DrawLine(pen, a, b);
                                // Labels always sit at Y -8 at the range's lower limit, whatever
                                // row the line was drawn on, so ranges with close lower limits can
                                // put their labels on top of each other.
                                DrawLabel(picUHF, RangeItem.Range, new Font("Arial", 3F), new SolidBrush(Mycolor), new Point(Convert.ToInt32(RangeItem.LowerRangeLimit), -8));
                            }
                            else
                            {
                                picVHF.DrawLine(pen, a, b);
                                DrawLabel(picVHF, RangeItem.Range, new Font("Arial", 3F), new SolidBrush(Mycolor), new Point(Convert.ToInt32(RangeItem.LowerRangeLimit), -8));
                            }
                        }
                        // y counts every range, UHF or VHF, so fallback colours follow the overall
                        // sorted order.
                        y++;
                    }
                }
                catch (System.Runtime.InteropServices.ExternalException)
                {
                }
            }
        }

        private void Graph_DisplaySweepData(int intTop, Graphics picVHF, Graphics picUHF)
        {
            // The single & evaluates both operands. Nothing is drawn unless the setting is on and
            // at least one sweep set exists.
            if (Properties.Settings.Default.GraphSweepData & Coord.SweepDataCollection.Count > 0)
            {
                using (Pen Pen = new Pen(Properties.Settings.Default.Graph_Sweep_Data_Color, PEN_THIN_LINE))
                {
                    float V1 = -110;
                    // Y = (Amplitude/-110 - Minimum/-110) * intTop, which is (Amplitude - Minimum)
                    // / -110 * intTop. With a minimum of -100 and an amplitude of -45, this gives
                    // (-45 + 100) / -110 * intTop = -0.5 * intTop, so the lowest reading sits on
                    // the baseline and each 110 dB above it spans the full height.
                    float V2 = (Coord.SweepDataCollection.MinimumValue / V1);

                    PointF PrevPoint = new PointF();
                    bool blnSwitchSides = false;
                    bool blnFirstPoint = true;

                    // Only visible sets are drawn, oldest first by DateTime, so newer sweeps paint
                    // over older ones.
                    var Sets = from sets in Coord.SweepDataCollection.ToList
                               where sets.IsHidden == false
                               orderby sets.DateTime
                               select sets;

                    if (Sets.Count() > 0)
                    {
                        foreach (var SweepSet in Sets)
                        {
                            foreach (clsSweepDataPoint Point in SweepSet.ToList)
                            {
                                // The very first point starts the trace at itself, giving a
                                // zero-length first segment instead of a line from the origin.
                                if (blnFirstPoint)
                                {
                                    PrevPoint.X = Point.Frequency;
                                    PrevPoint.Y = (Point.Amplitude / V1 - V2) * intTop;
                                }
                                // The VHF window is inclusive. Every point outside it is drawn on
                                // the UHF surface, whether or not it falls inside the UHF window.
                                if (Point.Frequency >= (float)(float)Properties.Settings.Default.VHFGraphLow && Point.Frequency <= (float)(float)Properties.Settings.Default.VHFGraphHigh)
                                {
                                    picVHF.DrawLine(Pen, PrevPoint.X, PrevPoint.Y, Point.Frequency, (Point.Amplitude / V1 - V2) * intTop);
                                    blnSwitchSides = true;
                                    blnFirstPoint = false;
                                }
                                else
                                {
                                    if (blnFirstPoint && blnSwitchSides)
                                    {
                                        PrevPoint.X = Point.Frequency;
                                        PrevPoint.Y = (Point.Amplitude / V1 - V2) * intTop;
                                    }
                                    picUHF.DrawLine(Pen, PrevPoint.X, PrevPoint.Y, Point.Frequency, (Point.Amplitude / V1 - V2) * intTop);
                                    blnFirstPoint = false;
                                }

                                // PrevPoint is not reset between sets, so each set's first segment
                                // starts at the last point of the previous set.
                                PrevPoint.X = Point.Frequency;
                                PrevPoint.Y = (Point.Amplitude / V1 - V2) * intTop;
                            }
                        }
                    }
                }
            }
        }

        private void Graph_DisplaySquelchLine(int intTop, Graphics picUHF)
        {

        }

        private void Graph_DisplayIMDHits(Graphics picVHF, Graphics picUHF)
        {
            // One pen is reused for all three kinds, and its starting colour is replaced before
            // every use. IMD5 is drawn first and IMD3 last, so IMD3 bars cover the others at the
            // same frequency.
            using (Pen Pen = new Pen(Properties.Settings.Default.NTSC_Color, PEN_THIN_LINE))
            {

                if (Properties.Settings.Default.GraphIMD5 & Coord.IMD5hits.Count > 0)
                {
                    Pen.Color = Properties.Settings.Default.IMD5_Color;
                    Graph_DrawIMDxHits(Coord.IMD5hits, Pen, ref picUHF, ref picVHF);
                }

                if (Properties.Settings.Default.GraphIMD3tx3 & Coord.IMD3tx3hits.Count > 0)
                {
                    Pen.Color = Properties.Settings.Default.IMD3tx3_Color;
                    Graph_DrawIMDxHits(Coord.IMD3tx3hits, Pen, ref picUHF, ref picVHF);
                }

                if (Properties.Settings.Default.GraphIMD3 & Coord.IMD3hits.Count > 0)
                {
                    Pen.Color = Properties.Settings.Default.IMD3_Color;
                    Graph_DrawIMDxHits(Coord.IMD3hits, Pen, ref picUHF, ref picVHF);
                }
            }
        }

        private void Graph_DisplayCoordinationFreqs(int intTop, Graphics picVHF, Graphics picUHF)
        {
            if (Coord.RFSystemCollection.Count > 0)
            {
                using (Pen Pen = new Pen(Properties.Settings.Default.NTSC_Color, PEN_THIN_LINE))
                {
                    foreach (clsSystem System in Coord.RFSystemCollection)
                    {
                        // 300 MHz splits the bands: anything above goes to the UHF surface and
                        // anything at or below goes to the VHF surface, each clipped to that
                        // band's inclusive graph window.
                        if (System.Freq > 300)
                        {
                            if (System.Freq >= Properties.Settings.Default.UHFGraphLow && System.Freq <= Properties.Settings.Default.UHFGraphHigh)
                            {
                                // A candidate is drawn only when GraphCandidate is on, in
                                // Candidate_Color. A non-candidate is always drawn, in Freq_Color.
                                if (System.isCandidate)
                                {
                                    if (Properties.Settings.Default.GraphCandidate)
                                    {
                                        Pen.Color = Properties.Settings.Default.Candidate_Color;
                                        picUHF.DrawLine(Pen, (float)(float)System.Freq, 0, (float)(float)System.Freq, -intTop);
                                    }
                                }
                                else
                                {
                                    Pen.Color = Properties.Settings.Default.Freq_Color;
                                    picUHF.DrawLine(Pen, (float)(float)System.Freq, 0, (float)(float)System.Freq, -intTop);
                                }
                            }
                        }
                        else
                        {
                            if (System.Freq >= Properties.Settings.Default.VHFGraphLow && System.Freq <= Properties.Settings.Default.VHFGraphHigh)
                            {
                                if (System.isCandidate)
                                {
                                    if (Properties.Settings.Default.GraphCandidate)
                                    {
                                        Pen.Color = Properties.Settings.Default.Candidate_Color;
                                        picVHF.DrawLine(Pen, (float)(float)System.Freq, 0, (float)(float)System.Freq, -intTop);
                                    }
                                }
                                else
                                {
                                    Pen.Color = Properties.Settings.Default.Freq_Color;
                                        picVHF.DrawLine(Pen, (float)(float)System.Freq, 0, (float)(float)System.Freq, -intTop);
                                }
                            }
                        }
                    }
                }
            }
        }

        private void Graph_DisplayNTSCChannels(int intTop, Graphics picVHF, Graphics picUHF)
        {
            if (Properties.Settings.Default.GraphNTSC && Coord.NTSCCollection.Count > 0)
            {
                using (Pen Pen = new Pen(Properties.Settings.Default.NTSC_Color, PEN_THIN_LINE))
                {
                    foreach (clsNTSC NTSC in Coord.NTSCCollection.ToList)
                    {
                        // Channels above 13 are treated as UHF. The window checks use strict
                        // comparisons, so a carrier exactly on a graph limit is not drawn.
                        if (NTSC.Channel > 13)
                        {

                            if (NTSC.Picture > Properties.Settings.Default.UHFGraphLow & NTSC.Picture < Properties.Settings.Default.UHFGraphHigh)
                            {
                                picUHF.DrawLine(Pen, (float)(float)NTSC.Picture, 0, (float)(float)NTSC.Picture, -intTop);
                            }

                            // The colour carrier line appears only when the coordination's
                            // TestColorCarrier flag is set. The picture and sound carriers are
                            // always drawn.
                            if (Coord.TestColorCarrier & NTSC.Color > Properties.Settings.Default.UHFGraphLow & NTSC.Color < Properties.Settings.Default.UHFGraphHigh)
                            {
                                picUHF.DrawLine(Pen, (float)(float)NTSC.Color, 0, (float)(float)NTSC.Color, -intTop);
                            }

                            if (NTSC.Sound > Properties.Settings.Default.UHFGraphLow & NTSC.Sound < Properties.Settings.Default.UHFGraphHigh)
                            {
                                picUHF.DrawLine(Pen, (float)(float)NTSC.Sound, 0, (float)(float)NTSC.Sound, -intTop);
                            }
                        }
                        else
                        {
                            if (NTSC.Picture > Properties.Settings.Default.VHFGraphLow & NTSC.Picture < Properties.Settings.Default.VHFGraphHigh)
                            {
                                picVHF.DrawLine(Pen, (float)(float)NTSC.Picture, 0, (float)(float)NTSC.Picture, -intTop);
                            }

                            if (Coord.TestColorCarrier & NTSC.Color > Properties.Settings.Default.VHFGraphLow & NTSC.Color < Properties.Settings.Default.VHFGraphHigh)
                            {
                                picVHF.DrawLine(Pen, (float)(float)NTSC.Color, 0, (float)(float)NTSC.Color, -intTop);
                            }

                            if (NTSC.Sound > Properties.Settings.Default.VHFGraphLow & NTSC.Sound < Properties.Settings.Default.VHFGraphHigh)
                            {
                                picVHF.DrawLine(Pen, (float)(float)NTSC.Sound, 0, (float)(float)NTSC.Sound, -intTop);
                            }
                        }
                    }
                }
            }
        }

        private void Graph_DisplayDTVChannels(int intTop, Graphics picVHF, Graphics picUHF)
        {
            if (Properties.Settings.Default.GraphDTV & Coord.DTVCollection.Count > 0)
            {
                using (SolidBrush SolidBrush = new SolidBrush(Properties.Settings.Default.DTV_Color))
                {
                    foreach (clsDTV DTV in Coord.DTVCollection.ToList)
                    {
                        // A channel goes to VHF only when both bounds are under 300 MHz. Otherwise
                        // it is filled on UHF, with no check against the graph window.
                        if (DTV.Lowbound < 300 & DTV.Highbound < 300)
                        {
                            // The rectangle starts at -intTop with height intTop, so it fills the
                            // full height from the top edge to the baseline.
                            picVHF.FillRectangle(SolidBrush, (float)(float)DTV.Lowbound, -intTop, (float)(float)(DTV.Highbound - DTV.Lowbound), intTop);
                        }
                        else
                        {
                            picUHF.FillRectangle(SolidBrush, (float)(float)DTV.Lowbound, -intTop, (float)(float)(DTV.Highbound - DTV.Lowbound), intTop);
                        }
                    }
                }
            }
        }

        private void Graph_DisplayTVChannelLines(int intTop, Graphics picVHF, Graphics picUHF)
        {
            if (Properties.Settings.Default.GraphTVChLines)
            {
                using (Pen Pen = new Pen(Properties.Settings.Default.TV_Ch_Color, PEN_THIN_LINE))
                {
                    // The channel table comes from colNTSC for the current broadcast type, not
                    // from the NTSCCollection of stations. Every channel edge is therefore drawn,
                    // whether or not a station uses it.
                    colNTSC NTSC = new colNTSC(Coord.AnalogBroadcastType);
                    foreach (clsNTSC TV_Ch in NTSC.Get_All_Channels.ToList)
                    {

                        //MHz Pixels
                        if (TV_Ch.HighBound < 300 & TV_Ch.LowBound < 300)
                        {
                            // Each channel gets two full-height lines at its lower and upper
                            // edges, so adjacent channels share an edge line drawn twice.
                            picVHF.DrawLine(Pen, (float)(float)TV_Ch.LowBound, 0, (float)(float)TV_Ch.LowBound, -intTop);
                            picVHF.DrawLine(Pen, (float)(float)TV_Ch.HighBound, 0, (float)(float)TV_Ch.HighBound, -intTop);
                        }
                        else
                        {
                            picUHF.DrawLine(Pen, (float)(float)TV_Ch.LowBound, 0, (float)(float)TV_Ch.LowBound, -intTop);
                            picUHF.DrawLine(Pen, (float)(float)TV_Ch.HighBound, 0, (float)(float)TV_Ch.HighBound, -intTop);
                        }
                    }
                }
            }
        }

        private void Graph_DisplayActiveSpectrumZones(int intTop, Graphics picVHF, Graphics picUHF)
        {
            using (SolidBrush SolidBrush = new SolidBrush(Properties.Settings.Default.ActiveColor))
            {
                if (Properties.Settings.Default.GraphWarningLines)
                {
                    foreach (clsActiveSpectrumZone Zones in Coord.Active_Zones.ToList)
                    {
                        // Deny zones are filled with the background colour. Zones are painted in
                        // list order, so a deny zone clears any part of an earlier active zone it
                        // overlaps.
                        SolidBrush.Color = Zones.Deny ? Properties.Settings.Default.Graph_Background_Color : Properties.Settings.Default.ActiveColor;

                        if (Zones.isVHF)
                        {
                            // Zone bounds are converted with Convert.ToSingle. The fill runs from
                            // StartFreq for EndFreq minus StartFreq MHz across the full height.
                            picVHF.FillRectangle(SolidBrush, Convert.ToSingle(Zones.StartFreq), -intTop, Convert.ToSingle(Zones.EndFreq - Zones.StartFreq), intTop);
                        }
                        else
                        {
                            picUHF.FillRectangle(SolidBrush, Convert.ToSingle(Zones.StartFreq), -intTop, Convert.ToSingle(Zones.EndFreq - Zones.StartFreq), intTop);
                        }
                    }
                }
            }
        }

        #endregion Public Methods

        /// <summary>
        /// Each hit is drawn as a bar rising from the baseline by its Hits count in graph units.
        /// The windows are inclusive, and a frequency inside both windows is drawn on both
        /// surfaces.
        /// </summary>
        private static void Graph_DrawIMDxHits(colIMDHits colIMDxHits, Pen Pen, ref Graphics picUHF, ref Graphics picVHF)
        {
            foreach (clsIMDHits IMDxHit in colIMDxHits.ToList())
            {
                if (IMDxHit.Freq >= Properties.Settings.Default.UHFGraphLow && IMDxHit.Freq <= Properties.Settings.Default.UHFGraphHigh)
                {
                    picUHF.DrawLine(Pen, (float)(float)IMDxHit.Freq, 0, (float)(float)IMDxHit.Freq, -IMDxHit.Hits);
                }

                if (IMDxHit.Freq >= Properties.Settings.Default.VHFGraphLow && IMDxHit.Freq <= Properties.Settings.Default.VHFGraphHigh)
                {
                    picVHF.DrawLine(Pen, (float)(float)IMDxHit.Freq, 0, (float)(float)IMDxHit.Freq, -IMDxHit.Hits);
                }
            }
        }

        internal static void Graph_Highlight_Freqs()
        {
        }

        #endregion Main Graph Class
    }
}
