using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace DRALAVIA
{
    /// <summary>
    /// The catalogue of equipment models (built-in presets and user-defined models), each a
    /// clsSystem template, in the order they were added.
    /// </summary>
    internal class colModel : IEnumerable<clsSystem>
    {
        private readonly List<clsSystem> mcol = new List<clsSystem>();
        private bool _Dirty;

        public int Count { get { return mcol.Count; } }

        /// <summary>
        /// True after an addition or when a model is dirty. Setting false also clears every
        /// model's flag.
        /// </summary>
        public bool Dirty
        {
            get { return _Dirty || mcol.Any(m => m.Dirty); }
            set
            {
                if (!value)
                {
                    foreach (clsSystem m in mcol)
                    {
                        m.Dirty = false;
                    }
                }
                _Dirty = value;
            }
        }

        /// <summary>
        /// The first model with this ModelID, or null.
        /// </summary>
        public clsSystem this[Guid ModelID]
        {
            get { return mcol.FirstOrDefault(m => m.ModelID == ModelID); }
        }

        public void add(ref clsSystem Model)
        {
            mcol.Add(Model);
            _Dirty = true;
        }

        public void Remove(clsSystem Model)
        {
            mcol.Remove(Model);
        }

        /// <summary>
        /// Whether a model with this make, model and range text is held.
        /// </summary>
        public bool Contains(string Model_and_Range_Text)
        {
            return mcol.Any(m => m.Model_and_Range_Text == Model_and_Range_Text);
        }

        /// <summary>
        /// Each make and model once ("Shure UHF-R", "Generic"), in catalogue order.
        /// </summary>
        public List<string> ListOfModels
        {
            get { return mcol.Select(m => m.Model_Text).Distinct().ToList(); }
        }

        /// <summary>
        /// The ranges of a model, named by its make and model text or by its model name alone.
        /// </summary>
        public List<clsSystem> ListofRanges(string Model)
        {
            return mcol.Where(m => m.Model_Text == Model || m.Model == Model).ToList();
        }

        public List<clsSystem> ToList()
        {
            return mcol.ToList();
        }

        public IEnumerator<clsSystem> GetEnumerator()
        {
            return mcol.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
