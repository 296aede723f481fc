using System.Collections.Generic;
using System.Linq;

namespace DRALAVIA
{
    /// <summary>
    /// The intermodulation products of one order in the current zone, keyed and sorted by
    /// frequency; adding a frequency again counts one more hit on it.
    /// </summary>
    public class colIMDHits
    {
        public enum IMDOrder
        {
            TwoTX3rd,
            ThreeTX3rd,
            TwoTX5th
        }

        private readonly SortedList<decimal, clsIMDHits> mcol = new SortedList<decimal, clsIMDHits>();

        public colIMDHits(IMDOrder Order)
        {
            this.Order = Order == IMDOrder.TwoTX5th ? 5 : 3;
        }

        /// <summary>
        /// The order of the products, 3 or 5.
        /// </summary>
        public int Order { get; set; }

        public int Count { get { return mcol.Count; } }

        /// <summary>
        /// The largest hit count, and at least 1, so the graph always has a height to scale to.
        /// </summary>
        public int MaxHits
        {
            get { return mcol.Count == 0 ? 1 : mcol.Values.Max(item => item.Hits); }
        }

        public void Add(decimal Freq)
        {
            if (mcol.TryGetValue(Freq, out clsIMDHits item))
            {
                item.Hits++;
            }
            else
            {
                mcol.Add(Freq, new clsIMDHits { Freq = Freq, Hits = 1 });
            }
        }

        public void Clear()
        {
            mcol.Clear();
        }

        /// <summary>
        /// True when a product lies within Freq ± Spacing, both ends included.
        /// </summary>
        public bool ContainsHits(decimal Freq, decimal Spacing)
        {
            IList<decimal> keys = mcol.Keys;
            decimal low = Freq - Spacing;
            int first = 0;
            int last = keys.Count;
            // Binary search for the first product at or above the low edge.
            while (first < last)
            {
                int mid = (first + last) / 2;
                if (keys[mid] < low)
                    first = mid + 1;
                else
                    last = mid;
            }
            return first < keys.Count && keys[first] <= Freq + Spacing;
        }

        public List<clsIMDHits> ToList()
        {
            return mcol.Values.ToList();
        }
    }
}
