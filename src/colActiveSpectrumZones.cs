/*
 * Keeps the list of active spectrum zones, each a named frequency range that may be marked as a
 * deny zone, and raises collection-change notifications as zones are added or removed. Adding a
 * zone can widen the coordination range held by the clsCoordination singleton to cover the zone's
 * start and end. Dirty combines the collection's own flag with each zone's flag. The class also
 * loads default zones for each analog broadcast standard, opens an edit form, and links cellular
 * blocks to zones by name.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Collections.ObjectModel;

namespace DRALAVIA
{
    public class colActiveSpectrumZones : ObservableCollection<clsActiveSpectrumZone>
    {
        /// <summary>
        /// Set by adds and removals here; zone-level changes are folded in only when Dirty is read.
        /// </summary>
        private bool _Dirty = false;

        /// <summary>
        /// Returns a new list, so changes to it do not touch the collection.
        /// </summary>
        public List<clsActiveSpectrumZone> ToList
        {
            get
            {
                return Items.ToList();
            }
        }

        /// <summary>
        /// Items.Add bypasses ObservableCollection's InsertItem, so the change event is raised by
        /// hand. Passing ExtendRange false, as CreateDefaultZones does, leaves the coordination
        /// range alone.
        /// </summary>
        public void Add(string Name, decimal StartFreq, decimal EndFreq, bool DenyZone, bool ExtendRange = true)
        {
            clsActiveSpectrumZone Zone = new clsActiveSpectrumZone(Name, StartFreq, EndFreq, DenyZone);
            Items.Add(Zone);
            OnCollectionChanged(new System.Collections.Specialized.NotifyCollectionChangedEventArgs(System.Collections.Specialized.NotifyCollectionChangedAction.Add, Zone));

            _Dirty = true;
            if (ExtendRange)
            {
                clsCoordination.GetSingleton().ExtendCoordinationRange(Zone.StartFreq);
                clsCoordination.GetSingleton().ExtendCoordinationRange(Zone.EndFreq);
            }
        }

        /// <summary>
        /// Unlike the other overload, this always widens the coordination range to include both
        /// ends of the zone.
        /// </summary>
        public void Add(clsActiveSpectrumZone Zone)
        {
            Items.Add(Zone);
            OnCollectionChanged(new System.Collections.Specialized.NotifyCollectionChangedEventArgs(System.Collections.Specialized.NotifyCollectionChangedAction.Add, Zone));

            _Dirty = true;
            clsCoordination.GetSingleton().ExtendCoordinationRange(Zone.StartFreq);
            clsCoordination.GetSingleton().ExtendCoordinationRange(Zone.EndFreq);
        }

        /// <summary>
        /// A zone not in the collection is ignored and leaves the dirty flag unchanged.
        /// </summary>
        public void Remove(clsActiveSpectrumZone Zone)
        {
            if (Items.Contains(Zone))
            {
                Items.Remove(Zone);
                OnCollectionChanged(new System.Collections.Specialized.NotifyCollectionChangedEventArgs(System.Collections.Specialized.NotifyCollectionChangedAction.Remove, Zone));
                _Dirty = true;
            }
        }

        public bool Dirty
        {
            get
            {
                // Once any zone reports dirty, the collection flag latches true until it is
                // cleared through the setter.
                if (_Dirty == false)
                {
                    if (Items.Where(Items => Items.Dirty == true).Count() > 0)
                    {
                        _Dirty = true;
                    }
                }
                return _Dirty;
            }
            // Setting true marks only the collection. Setting false also clears every zone's flag,
            // so the next read returns false.
            set
            {
                if (value == true)
                {
                    _Dirty = true;
                }
                else
                {
                    foreach (clsActiveSpectrumZone Zone in Items)
                    {
                        Zone.Dirty = false;
                    }
                    _Dirty = value;
                }
            }
        }

        /// <summary>
        /// Replaces all zones with the standard set for the broadcast type, without widening the
        /// coordination range, then clears the dirty flag. A type with no case leaves the
        /// collection empty. In the NTSC set, the deny zones "5G Low" and "5G High" lie inside "Top
        /// half of UHF" (614 to 698).
        /// </summary>
        internal void CreateDefaultZones(clsCoordination.Analog_Broadcast_Type AnalogBroadcastType)
        {
            Clear();

            switch (AnalogBroadcastType)
            {
                case clsCoordination.Analog_Broadcast_Type.NTSC:
                    Add("Low VHF", 54, 72, false, false);
                    Add("Medium VHF", 76, 88, false, false);
                    Add("High VHF", 174, 216.9875M, false, false);
                    Add("Bottom half of UHF", 470, 608, false, false);
                    Add("Ch 37, RA and Medical", 608, 614, true, false);
                    Add("Top half of UHF", 614, 698, false, false);
                    Add("ISM Band", 902, 928, false, false);
                    Add("STL Band", 944, 952, false, false);
                    Add("5G Low", 617, 652, true, false);
                    Add("5G High", 663, 698, true, false);
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_BG:
                    Add("Low VHF", 47, 71, false, false);
                    Add("High VHF", 174, 238, false, false);
                    Add("UHF", 470, 862, false, false);
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_Aus:
                    Add("Band I (a)", 45, 52, false, false);
                    Add("Band I (b)", 56, 70, false, false);
                    Add("Band II (a)", 85, 92, false, false);
                    Add("Band II (b)", 94, 108, false, false);
                    Add("Band III (a)", 137, 144, false, false);
                    Add("Band III (b)", 174, 230, false, false);
                    Add("Band IV", 520, 694, false, false);
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_I:
                    Add("High VHF", 174, 254, false, false);
                    Add("UHF", 470, 862, false, false);
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_NM:
                    Add("Low VHF", 54, 84, false, false);
                    Add("High VHF", 174, 216, false, false);
                    Add("UHF", 470, 806, false, false);
                    break;
                case clsCoordination.Analog_Broadcast_Type.PAL_DK:
                    Add("UHF", 470, 790, false, false);
                    break;
            }
            Dirty = false;
        }

        /// <summary>
        /// Refuses to open while the coordination singleton reports a calculation in progress. The
        /// form edits this collection directly, and after it closes a Reset notification is raised
        /// only if Dirty is set.
        /// </summary>
        public void ShowEditForm()
        {
            if (clsCoordination.GetSingleton().Calculations.CalculationInProgress)
            {
                MessageBox.Show(string.Format(Properties.Resources.CalculationsAreCurrentlyInProgress, Environment.NewLine), "Please Wait...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }

            using (frmActiveSpectrumZones frmActiveSpectrumZones = new frmActiveSpectrumZones { ActiveZones = this })
            {
                frmActiveSpectrumZones.ShowDialog();
                if (Dirty)
                    OnCollectionChanged(new System.Collections.Specialized.NotifyCollectionChangedEventArgs(System.Collections.Specialized.NotifyCollectionChangedAction.Reset));
            }
        }


        //Link the Cellular Blocks to the Spectrum Blocks.
        internal void DetectCellularBlocks(colCellularBlocks CellularBlocks)
        {
            foreach (clsCellularBlock CellularBlock in CellularBlocks.ToList())
            {
                clsActiveSpectrumZone assocZoneLow = null;
                clsActiveSpectrumZone assocZoneHigh = null;

                // If several zones share a name, the last match wins. A block is associated only
                // when both its low and high names are found; otherwise it is left unchanged.
                foreach (clsActiveSpectrumZone Zone in this.Items)
                {
                    if (Zone.Name == CellularBlock.LowName)
                        assocZoneLow = Zone;
                    if (Zone.Name == CellularBlock.HighName)
                        assocZoneHigh = Zone;
                }
                if (assocZoneLow != null && assocZoneHigh != null)
                {
                    //found both associated zones
                    CellularBlock.Associate(assocZoneLow, assocZoneHigh);
                }
            }
        }
    }

}
