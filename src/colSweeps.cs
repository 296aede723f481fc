using System;
using System.Collections;
using System.Collections.Generic;

namespace DRALAVIA
{

    /// <summary>
    /// Summary description for colSweeps.
    /// </summary>
    public class colSweeps : IEnumerable
    {
        // Private Members
        private List<clsSweep> mcol;

        // Constructor

        public colSweeps()
        {
            // Clear creates the backing list.
            Clear();
        }

        // Properties

        // Return a specific Sweep
        // given an index from 0 to Count - 1.

        public clsSweep this[int Index]
        {
            get
            {
                // An out-of-range index returns null instead of throwing.
                if (Index >= 0 && Index < mcol.Count)
                    return mcol[Index];
                else
                    return null;
            }
        }

        // Public Functions

        // Add a sweep to the collection       
        public void Add(ref clsSweep SweepToStore, int ToDoItemNumber = -1)
        {
            if (SweepToStore != null)
            {
                var obj = new clsSweep();
                // Stores the caller's instance itself; the new clsSweep is discarded.
                obj = SweepToStore;
                // if parameter has no value then de noting thta it even doesnt exist from main app
                if (ToDoItemNumber != -1)
                {
                    obj.ToDoItemNumber = ToDoItemNumber;
                }

                mcol.Add(obj);
            }
        }

        // Clear all Sweeps
        public void Clear()
        {
            // Allocates a new list; lists returned earlier keep their contents.
            mcol = new List<clsSweep>();
        }

        // Implement GetEnumerator so we can
        // do fancy FOR loops

        public IEnumerator GetEnumerator()
        {
            return mcol.GetEnumerator();
        }

        // Retuns the Number of Sweeps currently in
        // the collection.
        public int Count
        {
            get { return mcol.Count; }
        }

        // Return the col as a list
        public List<clsSweep> ToList
        {
            // Returns the live backing list until the next Clear.
            get { return mcol; }
        }
    }
}
