/*
 * Keeps sweep data sets in a sorted list keyed by timestamp, so stored order is oldest first, and
 * exposes them newest first for data binding through IListSource. Add, Clear and the constructor
 * set Dirty and raise PropertyChanged with event names such as "SweepDataChanged" or
 * "SweepDataCleared" rather than property names, so listeners must filter on those strings.
 * Summary queries derive an overall value range and a band-limited average amplitude across every
 * stored set. ShowCollectionForm passes this collection to a modal list form.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Collections.Generic;
using System.Runtime.Serialization.Formatters.Soap;
using System.Linq;

namespace DRALAVIA
{
    public class colSweepDataSets : IEnumerable, IListSource, INotifyPropertyChanged
    {
        /// <summary>
        /// Keys must be unique, which Add guarantees by shifting colliding timestamps.
        /// </summary>
        private readonly SortedList<DateTime, clsSweepDataSet> mcol;

        public event PropertyChangedEventHandler PropertyChanged;

        public bool Dirty { get; set; }

        public colSweepDataSets()
        {
            mcol = new SortedList<DateTime, clsSweepDataSet>();
            Dirty = true;
            if (PropertyChanged != null)
            {
                this.PropertyChanged(this, new PropertyChangedEventArgs("SweepDataChanged"));
            }

            if (PropertyChanged != null)
            {
                this.PropertyChanged(this, new PropertyChangedEventArgs("SweepDataCleared"));
            }
        }

        public void Add(clsSweepDataSet SweepDataSet)
        {
            if (SweepDataSet != null)
            {
                // A colliding timestamp is pushed forward one millisecond at a time until free,
                // changing the caller's object. For example, three sets stamped 12:00:00.000 end
                // up at .000, .001 and .002. A null argument is ignored and raises no events.
                while (mcol.ContainsKey(SweepDataSet.DateTime))
                {
                    SweepDataSet.DateTime = SweepDataSet.DateTime.AddMilliseconds(1);
                }
                mcol.Add(SweepDataSet.DateTime, SweepDataSet);

                Dirty = true;
                if (PropertyChanged != null)
                {
                    this.PropertyChanged(this, new PropertyChangedEventArgs("SweepDataChanged"));
                }

                if (PropertyChanged != null)
                {
                    this.PropertyChanged(this, new PropertyChangedEventArgs("SweepDataLoaded"));
                }

            }
        }


        /// <summary>
        /// Yields KeyValuePair&lt;DateTime, clsSweepDataSet&gt; entries in ascending time, the
        /// opposite order from GetList and ToList.
        /// </summary>
        public virtual IEnumerator GetEnumerator()
        {
            return mcol.GetEnumerator();
        }

        public IList GetList()
        {
            // Reverse turns the ascending key order into newest first. The result is a new list,
            // so changing it leaves the collection untouched.
            return mcol.Values.Reverse().ToList();
        }

        public bool ContainsListCollection
        {
            get { return true; }
        }
        public IList<clsSweepDataSet> ToList
        {
            get { return mcol.Values.Reverse().ToList(); }
        }

        public float MaximumValue
        {
            get
            {
                if (mcol.Count == 0)
                {
                    // An empty collection returns fixed defaults because Max on an empty sequence
                    // throws InvalidOperationException.
                    return 1000;
                }
                else
                {
                    return mcol.Values.Select(sets => sets.MaxValue).Max();
                }
            }
        }
        public float MinimumValue
        {
            get
            {
                if (mcol.Count == 0)
                {
                    return -1000;
                }
                else
                {
                    return mcol.Values.Select(sets => sets.MinValue).Min();
                }
            }
        }
        public int Count
        {
            get { return mcol.Count; }
        }
        /// <summary>
        /// Scans linearly by DatabaseID and returns the earliest-timestamped match, or null when
        /// none match.
        /// </summary>
        public clsSweepDataSet Item(int ID)
        {
            // Lookup an item via the DatabaseID
            var values = mcol.Values.Where(items => items.DatabaseID == ID);
            if (values.Count() > 0)
            {
                return values.First();
            }
            else
            {
                return null;
            }
        }

        public void Clear()
        {
            mcol.Clear();
            Dirty = true;
            if (PropertyChanged != null)
            {
                this.PropertyChanged(this, new PropertyChangedEventArgs("SweepDataChanged"));
            }

            if (PropertyChanged != null)
            {
                this.PropertyChanged(this, new PropertyChangedEventArgs("SweepDataCleared"));
            }
        }

        /// <summary>
        /// Pools every in-range point from all sets rather than averaging per-set means. With both
        /// bounds inclusive, set A with amplitudes 10 and 20 and set B with 60 give (10+20+60)/3 =
        /// 30. The method returns 0 when no point falls in range.
        /// </summary>
        public float GetAverageAmplitudeInRange(float LowFreq, float HighFreq)
        {
            int i = 0;
            float SumAmplitude = 0;
            int NumPositions = 0;
            for (i = 0; i < mcol.Values.Count; i++)
            {
                var QueryPoints = mcol.Values[i].ToList.Where(DataPoint => DataPoint.Frequency >= LowFreq && DataPoint.Frequency <= HighFreq);
                if (QueryPoints.Count() > 0)
                {
                    foreach (var QueryPoint in QueryPoints)
                    {
                        SumAmplitude += QueryPoint.Amplitude;
                    }

                    NumPositions += QueryPoints.Count();

                }
            }

            if (NumPositions > 0)
            {
                return SumAmplitude / (float)NumPositions;
            }
            else
            {
                return 0;
            }
        }

        public void ShowCollectionForm(decimal BaseLatitude = 0, decimal BaseLongitude = 0, string LocationName = null)
        {
            // The form receives this instance, not a copy. ShowDialog blocks until the form
            // closes, and the using block then disposes it.
            using (var CollectionForm = new frmSweepDatasetsList())
            {
                CollectionForm.SweepDataHeads = this;
                CollectionForm.ReferenceLatitude = BaseLatitude;
                CollectionForm.ReferenceLongitude = BaseLongitude;
                CollectionForm.ReferenceLocationName = LocationName;
                CollectionForm.ShowDialog();
            }
        }
    }
}
