/*
 * Keeps the lettered cellular blocks in a dictionary keyed by letter and aggregates their Dirty
 * flags. Blocks can be looked up by letter or by a value inside one of a block's ranges.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace DRALAVIA
{
    internal class colCellularBlocks
    {
        #region Dirty property
        /// <summary>
        /// True if any block is dirty. Assigning false clears every block, while assigning true
        /// does nothing.
        /// </summary>
        public bool Dirty { get { foreach (clsCellularBlock cb in this._Blocks.Values) { if (cb.Dirty) { return true; } } return false; } 
            internal set { if (value == false) { foreach (clsCellularBlock cb in this._Blocks.Values) { cb.Dirty = false; } } } }
        #endregion
        #region Class-level Variables
        private Dictionary<char, clsCellularBlock> _Blocks = new Dictionary<char, clsCellularBlock>();
        #endregion
        // Accessors
        internal int Count { get { return this._Blocks.Count(); } }
        /// <summary>
        /// Create a new Blocks Collection (Blocks A-G)
        /// </summary>
        public colCellularBlocks(DRALAVIA.clsCoordination.Analog_Broadcast_Type analogBroadcastType)
        {
            // Only the CELLULAR type fills the collection; any other type leaves it empty, with
            // Count 0 and every lookup failing. Each block is created disabled, so none registers
            // zones yet.
            switch (analogBroadcastType)
            {
                case clsCoordination.Analog_Broadcast_Type.CELLULAR :
                    this._Blocks.Add('A', new clsCellularBlock('A', false));
                    this._Blocks.Add('B', new clsCellularBlock('B', false));
                    this._Blocks.Add('C', new clsCellularBlock('C', false));
                    this._Blocks.Add('D', new clsCellularBlock('D', false));
                    this._Blocks.Add('E', new clsCellularBlock('E', false));
                    this._Blocks.Add('F', new clsCellularBlock('F', false));
                    this._Blocks.Add('G', new clsCellularBlock('G', false));
                    break;
            }
        }


        /// <summary>
        /// Get a Collection Member by its Block ID (A-G)
        /// </summary>
        /// <param name="Block"></param>
        /// <returns></returns>
        public clsCellularBlock Item(char Block)
        {
            // Lower-case letters map to the same key. A whitespace char trims to an empty string,
            // and First then throws.
            char myKey = Block.ToString().ToUpper().Trim().First();
            if (this._Blocks.ContainsKey(myKey))
            {
                return this._Blocks[myKey];
            }
            else { throw new ArgumentOutOfRangeException("Blocks must be in the range of A-G"); }
        }
        /// <summary>
        /// Get a Collection Member by its Frequency (MHz)
        /// </summary>
        /// <param name="Freq"></param>
        /// <returns></returns>
        public clsCellularBlock Item(decimal Freq)
        {
            clsCellularBlock myBlock = null;

            // Bounds are inclusive and the scan keeps the last match, so null is returned when
            // nothing matches. Where ranges touch, as 622 ends block A's low range and starts
            // block B's, the result is whichever of those blocks is visited later.
            foreach (clsCellularBlock cb in this._Blocks.Values.ToList())
            {
                if ((cb.LowStart <= Freq && Freq <= cb.LowEnd) || (cb.HighStart <= Freq && Freq <= cb.HighEnd))
                { myBlock = cb; }
            }
            return myBlock;

        }
        /// <summary>
        /// Get a List of the Blocks contained in the object
        /// </summary>
        /// <returns></returns>
        public List<clsCellularBlock> ToList()
        {
            // Returns a new list, so adding or removing items in it does not change the
            // collection.
            return this._Blocks.Values.ToList();
        }
    }


}
