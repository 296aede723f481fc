/*
 * Models one lettered block, A through G, as a pair of equal-width ranges: a low one, and a high
 * one starting 46 above it. Each block also carries a display color. Toggling Enabled keeps the
 * coordination singleton's Active_Zones list in step: enabling creates and registers one zone per
 * range, and disabling removes and forgets them. Associate attaches zones that already exist
 * instead, and derives Enabled from their Deny flags.
 */
using System;
using System.Collections.Generic;

namespace DRALAVIA
{
    internal class clsCellularBlock
    {
        #region Class-level Variables
        /// <summary>
        /// Start of each block's low range. Consecutive blocks are 5 apart, so each low range ends
        /// exactly where the next one begins.
        /// </summary>
        private const decimal BLOCK_A = 617;
        private const decimal BLOCK_B = 622;
        private const decimal BLOCK_C = 627;
        private const decimal BLOCK_D = 632;
        private const decimal BLOCK_E = 637;
        private const decimal BLOCK_F = 642;
        private const decimal BLOCK_G = 647;

        private char _ThisBlock;
        private decimal _lowStart;
        private decimal _lowEnd;
        private decimal _highStart;
        private decimal _highEnd;
        private bool _Enabled;
        private clsActiveSpectrumZone _ZoneLow;
        private clsActiveSpectrumZone _ZoneHigh;
        private System.Drawing.Color _color;
        #endregion
        #region Construction
        public clsCellularBlock(char Block, bool EnableBlock = false)
        {
            this._ThisBlock = Block;
            switch (Block.ToString().ToUpper())
            {
                case "A":
                    this._color = System.Drawing.Color.Red;
                    this._lowStart = BLOCK_A;
                    break;
                case "B":
                    this._color = System.Drawing.Color.Yellow;
                    this._lowStart = BLOCK_B;
                    break;
                case "C":
                    this._color = System.Drawing.Color.DodgerBlue;
                    this._lowStart = BLOCK_C;
                    break;
                case "D":
                    this._color = System.Drawing.Color.Orange;
                    this._lowStart = BLOCK_D;
                    break;
                case "E":
                    this._color = System.Drawing.Color.Green;
                    this._lowStart = BLOCK_E;
                    break;
                case "F":
                    this._color = System.Drawing.Color.MediumVioletRed;
                    this._lowStart = BLOCK_F;
                    break;
                case "G":
                    this._color = System.Drawing.Color.LightGray;
                    this._lowStart = BLOCK_G;
                    break;
                default:
                    throw new ArgumentOutOfRangeException("Blocks must be in the range of A-G");
            }
            // Worked for block A: the low range is 617 to 622 and the high range is 663 to 668.
            // Every block gets the same 5-wide ranges and the same 46 offset.
            this._lowEnd = this._lowStart + 5;
            this._highStart = this._lowStart + 46;
            this._highEnd = this._highStart + 5;
            // With EnableBlock false this does nothing, since _Enabled already defaults to false.
            // With true it registers both zones with the coordination singleton during
            // construction.
            this.Enabled = EnableBlock;
            // A new block always starts dirty; only setting colCellularBlocks.Dirty to false
            // clears it.
            this._dirty = true;
        }
        #endregion
        public char ShortName { get { return this._ThisBlock; } }
        public string FullName { get { return "Block " + this._ThisBlock.ToString(); } }
        public string LowName { get { return "Blk_" + this._ThisBlock.ToString() + "_Low"; } }
        public string HighName { get { return "Blk_" + this._ThisBlock.ToString() + "_High"; } }

        public decimal LowStart { get { return this._lowStart; } }
        public decimal LowEnd { get { return this._lowEnd; } }
        public decimal HighStart { get { return this._highStart; } }
        public decimal HighEnd { get { return this._highEnd; } }
        public System.Drawing.Color Color { get { return this._color; } }
        #region Dirty property
        private bool _dirty;
        public bool Dirty { get { return this._dirty; } set { this._dirty = value; } }
        #endregion
        #region Enabled property
        public bool Enabled
        {
            get { return this._Enabled; }
            set
            {
                // Acting only on a real change means repeated sets add no duplicate zones to
                // Active_Zones.
                if (value != this._Enabled)
                {
                    // Assigned before the zones are built, so they are created with Enabled
                    // already true.
                    this._Enabled = value;
                    clsCoordination cc = clsCoordination.GetSingleton();

                    if (this._Enabled)
                    {
                        if (this._ZoneLow == null)
                        {
                            this._ZoneLow = new clsActiveSpectrumZone(this.LowName, this.LowStart, this.LowEnd, this.Enabled);
                            cc.Active_Zones.Add(this._ZoneLow);
                        }
                        else
                        {
                            // A zone kept from Associate is reused and flagged instead of being
                            // added to Active_Zones again.
                            this._ZoneLow.Deny = true;
                        }
                        if (this._ZoneHigh == null)
                        {
                            this._ZoneHigh = new clsActiveSpectrumZone(this.HighName, this.HighStart, this.HighEnd, this.Enabled);
                            cc.Active_Zones.Add(this._ZoneHigh);
                        } else { this._ZoneHigh.Deny = true; }
                    }
                    else
                    {
                        // Removing and nulling both zones means a later enable builds fresh ones.
                        if (this._ZoneLow != null) { cc.Active_Zones.Remove(this._ZoneLow); this._ZoneLow = null; }
                        if (this._ZoneHigh != null) { cc.Active_Zones.Remove(this._ZoneHigh); this._ZoneHigh = null; }
                    }
                }

            }
        }
        /// <summary>
        /// Both zones must end up non-null, either passed here or held from earlier, or reading
        /// Deny throws. A null argument keeps the current zone. The block becomes enabled only when
        /// both zones have Deny set. Going from enabled to disabled this way removes both zones
        /// from Active_Zones and drops them, including ones just passed in.
        /// </summary>
        public void Associate(clsActiveSpectrumZone lowZone, clsActiveSpectrumZone highZone)
        {
            if (lowZone != null) this._ZoneLow = lowZone;
            if (highZone != null) this._ZoneHigh = highZone;
            this.Enabled = this._ZoneLow.Deny && this._ZoneHigh.Deny;
        }
        #endregion
    }
}
