/*
 * Keeps to-do items in the order they were added and numbers each one as it goes in. Items can be
 * read by a zero-based index, enumerated, or picked out by their Anritsu value.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Linq;

namespace DRALAVIA
{
    [Serializable]
    public class colToDoItems : IEnumerable
    {
        List<clsToDo> mcol = new List<clsToDo>();

        public void Add(Double StartFreq, Double StopFreq, bool PeakHold, int SweepDuration, int Anritsu)
        {
            clsToDo NewToDoItem = new clsToDo() { StartFreq = StartFreq, StopFreq = StopFreq, PeakHold = PeakHold, SweepDuration = SweepDuration, Anritsu = Anritsu };
            Add(ref NewToDoItem);
        }

        public void Add(ref clsToDo ToDoItem)
        {
            if (ToDoItem != null)
            {
                // The number is the item's 1-based position when it is added, so numbering starts
                // again at 1 after Clear. A null item is skipped and takes no number.
                ToDoItem.ToDoNumber = mcol.Count + 1;
                mcol.Add(ToDoItem);
            }
        }
        public void Clear()
        {
            // Clear replaces mcol with a new, empty list.
            mcol = new List<clsToDo>();
        }

        public int Count
        {
            get { return mcol.Count; }
        }

        public IEnumerator GetEnumerator()
        {
            return (IEnumerator)mcol.GetEnumerator();
        }

        public clsToDo this[int Index]
        {
            get
            {
                // An index that is out of range returns null instead of throwing.
                if (Index >= 0 && mcol.Count > Index)
                    return mcol[Index];
                return null;
            }
        }

        public List<clsToDo> ToDoItemsforAnritsu(int Anritsu)
        {
            // Returns a new list holding the same item objects, in the order they were added.
            return mcol.Where(Todo => Todo.Anritsu == Anritsu).ToList();
        }

    }
}
