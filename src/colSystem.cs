using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Linq;

namespace DRALAVIA
{
    /// <summary>
    /// The RF systems of a coordination, assigned ones and candidates, keyed and sorted by
    /// frequency; no two systems share a frequency. A system whose Freq changes is moved to its
    /// new key. As a comparer it orders systems by frequency.
    /// </summary>
    internal class colSystem : IEnumerable<clsSystem>, IComparer<clsSystem>
    {
        private static readonly Random Rnd = new Random();
        private readonly SortedList<decimal, clsSystem> mcol = new SortedList<decimal, clsSystem>();
        private bool _Dirty;

        /// <summary>
        /// Raised as "colSystems.CandidatesCleared" when the candidates are removed.
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged;

        public SortedList<decimal, clsSystem> Items { get { return mcol; } }

        public int Count { get { return mcol.Count; } }

        public int Candidate_Count { get { return mcol.Values.Count(s => s.isCandidate); } }

        public int NonCandidate_Count { get { return mcol.Values.Count(s => !s.isCandidate); } }

        /// <summary>
        /// True after any addition or removal, or when a system is dirty. Setting false also
        /// clears every system's flag.
        /// </summary>
        public bool Dirty
        {
            get { return _Dirty || mcol.Values.Any(s => s.Dirty); }
            set
            {
                if (!value)
                {
                    foreach (clsSystem s in mcol.Values)
                    {
                        s.Dirty = false;
                    }
                }
                _Dirty = value;
            }
        }

        /// <summary>
        /// The system at the frequency written in the text (invariant culture, as tree node tags
        /// hold it), or null.
        /// </summary>
        public clsSystem this[string key]
        {
            get
            {
                decimal freq;
                if (decimal.TryParse(key, NumberStyles.Float, CultureInfo.InvariantCulture, out freq) && mcol.TryGetValue(freq, out clsSystem system))
                {
                    return system;
                }
                return null;
            }
        }

        /// <summary>
        /// Adds the system under its frequency and returns it. A frequency already in use throws
        /// ArgumentException.
        /// </summary>
        public clsSystem Add(clsSystem system)
        {
            mcol.Add(system.Freq, system);
            system.PropertyChanged += System_PropertyChanged;
            _Dirty = true;
            return system;
        }

        /// <summary>
        /// Adds a new system at Freq, as a candidate or as an assigned system.
        /// </summary>
        public clsSystem Add(decimal Freq, string Name, string Make, string Assignment, string Zone, bool isCandidate)
        {
            var system = new clsSystem
            {
                Freq = Freq,
                Name = Name,
                Make = Make,
                Assignment = Assignment,
                Zone = Zone,
                isCandidate = isCandidate
            };
            return Add(system);
        }

        public void Remove(clsSystem system)
        {
            int i = mcol.IndexOfValue(system);
            if (i >= 0)
            {
                mcol.RemoveAt(i);
                system.PropertyChanged -= System_PropertyChanged;
                _Dirty = true;
            }
        }

        public void ClearAll()
        {
            foreach (clsSystem s in mcol.Values.ToList())
            {
                Remove(s);
            }
        }

        public void ClearCandidates()
        {
            foreach (clsSystem s in mcol.Values.Where(s => s.isCandidate).ToList())
            {
                Remove(s);
            }
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs("colSystems.CandidatesCleared"));
        }

        /// <summary>
        /// One candidate picked at random, or null when there is none.
        /// </summary>
        public clsSystem Random_Candidate()
        {
            var candidates = mcol.Values.Where(s => s.isCandidate).ToList();
            return candidates.Count == 0 ? null : candidates[Rnd.Next(candidates.Count)];
        }

        /// <summary>
        /// A copy holding copies of the systems, so later changes to either side leave the other
        /// alone (used for undo).
        /// </summary>
        public colSystem Clone()
        {
            var copy = new colSystem();
            foreach (clsSystem s in mcol.Values)
            {
                copy.Add(s.Clone());
            }
            copy._Dirty = _Dirty;
            return copy;
        }

        public List<clsSystem> ToList()
        {
            return mcol.Values.ToList();
        }

        /// <summary>
        /// The zones of the assigned (non-candidate) systems, in frequency order of their first
        /// system.
        /// </summary>
        public List<string> Zone_List
        {
            get { return mcol.Values.Where(s => !s.isCandidate).Select(s => s.Zone).Distinct().ToList(); }
        }

        public IEnumerable<string> Assignment_List(string Zone)
        {
            return mcol.Values.Where(s => !s.isCandidate && s.Zone == Zone).Select(s => s.Assignment).Distinct().ToList();
        }

        /// <summary>
        /// Assigned (non-candidate) systems in the zone; an empty zone name counts every zone.
        /// </summary>
        public int Count_in_Zone(string Zone)
        {
            return mcol.Values.Count(s => !s.isCandidate && (string.IsNullOrEmpty(Zone) || s.Zone == Zone));
        }

        public int Compare(clsSystem x, clsSystem y)
        {
            return x.Freq.CompareTo(y.Freq);
        }

        public IEnumerator<clsSystem> GetEnumerator()
        {
            return mcol.Values.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }

        /// <summary>
        /// Moves a system to its new frequency key. A frequency already in use is refused: the
        /// system gets its old frequency back and ArgumentException is thrown.
        /// </summary>
        private void System_PropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            if (e.PropertyName != nameof(clsSystem.Freq))
            {
                return;
            }
            var system = (clsSystem)sender;
            int i = mcol.IndexOfValue(system);
            if (i < 0 || mcol.Keys[i] == system.Freq)
            {
                return;
            }
            decimal oldKey = mcol.Keys[i];
            if (mcol.ContainsKey(system.Freq))
            {
                decimal taken = system.Freq;
                system.Freq = oldKey;
                throw new ArgumentException(string.Format(CultureInfo.CurrentCulture, "{0} MHz is already in use.", taken));
            }
            mcol.RemoveAt(i);
            mcol.Add(system.Freq, system);
        }
    }
}
