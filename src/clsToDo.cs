/*
 * Holds one serializable sweep request: a frequency range, a duration, a pass count, peak hold,
 * and the Anritsu value that colToDoItems filters on.
 */
using System;

namespace DRALAVIA
{
    [Serializable]
    public class clsToDo
    {
        public int ToDoNumber { get; set; }

        public double StartFreq { get; set; }

        public double StopFreq { get; set; }

        /// <summary>
        /// Both integer getters multiply by 1,000,000 and round, so a StartFreq of 1.5 gives
        /// 1500000.
        /// </summary>
        public long StartFreq_Integer
        {
            get
            {
                return Convert.ToInt64(Math.Round(Convert.ToDouble((StartFreq * 1000000))));
            }
        }
        public long StopFreq_Integer
        {
            get
            {
                return Convert.ToInt64(Math.Round(Convert.ToDouble((StopFreq * 1000000))));
            }
        }

        public int SweepDuration { get; set; }

        public int SucessfullPasses { get; set; }

        public bool PeakHold { get; set; }

        public int Anritsu { get; set; }

    }
}
