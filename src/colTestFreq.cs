using System;
using System.Collections.Generic;

namespace DRALAVIA
{
    /// <summary>
    /// The pool of candidate frequencies of a range search, drawn out in random order.
    /// </summary>
    internal class colTestFreq
    {
        private static readonly Random Rnd = new Random();
        private readonly List<clsTestFreq> mcol = new List<clsTestFreq>();

        public int Count { get { return mcol.Count; } }

        /// <summary>
        /// A typed-in range: no channel, bandwidth or spacings, so only exact products count.
        /// </summary>
        public clsTestFreq Add(decimal Freq)
        {
            return Add(Freq, string.Empty, 0, 0, 0, 0, 0, string.Empty, false);
        }

        public clsTestFreq Add(decimal Freq, string Channel, decimal Bandwidth, decimal IM3, decimal IM3tx3,
            decimal IM5, decimal IM7, string Model, bool IsRadcom)
        {
            var item = clsTestFreq.NewObject(Freq, Channel, Bandwidth, IM3, IM3tx3, IM5, IM7, Model, IsRadcom);
            mcol.Add(item);
            return item;
        }

        /// <summary>
        /// Takes one candidate out of the pool at random; null when the pool is empty.
        /// </summary>
        public clsTestFreq RandomFreq
        {
            get
            {
                if (mcol.Count == 0)
                {
                    return null;
                }
                int i = Rnd.Next(mcol.Count);
                var item = mcol[i];
                mcol[i] = mcol[mcol.Count - 1];
                mcol.RemoveAt(mcol.Count - 1);
                return item;
            }
        }
    }
}
