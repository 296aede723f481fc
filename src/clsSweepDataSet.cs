using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Runtime.Serialization;
using System.Windows.Forms;

namespace DRALAVIA
{
    /// <summary>
    /// One spectrum-analyser sweep: its points, keyed by frequency, and the metadata that goes
    /// with it on the graph, in the .dralavia file and in the online sweep database.
    /// </summary>
    [Serializable()]
    public class clsSweepDataSet : ISerializable
    {
        private readonly SortedDictionary<float, clsSweepDataPoint> mcol = new SortedDictionary<float, clsSweepDataPoint>();
        private float _MaxAmp = -1000.0f;
        private float _MinAmp = 1000.0f;

        #region Metadata
        public DateTime DateTime { get; set; } = DateTime.Now;
        public string DeviceName { get; set; }
        public string LocationName { get; set; }
        public decimal? Latitude { get; set; }
        public decimal? Longitude { get; set; }
        public bool IsOutdoors { get; set; }
        public bool IsExactLocation { get; set; }
        /// <summary>Index into Unknown, Omni, Directional, Antenna system.</summary>
        public int AntennaType { get; set; }
        public string Notes { get; set; }
        public bool IsHidden { get; set; }
        #endregion

        #region Online database
        public bool WasSubmitted { get; set; }
        /// <summary>Record id in the sweep database; -1 for a sweep that did not come from it.</summary>
        public int DatabaseID { get; set; } = -1;
        /// <summary>Number of points the database holds for the record.</summary>
        public int? DataPoints { get; set; }
        public decimal? DistanceFromReference { get; set; }
        public decimal? AzimuthFromReference { get; set; }
        #endregion

        public clsSweepDataSet() { }

        #region Points
        public int Count
        {
            get { return mcol.Count; }
        }

        public List<clsSweepDataPoint> ToList
        {
            get { return mcol.Values.ToList(); }
        }

        public decimal? StartFreq
        {
            get { return mcol.Count > 0 ? (decimal?)mcol.Keys.First() : null; }
        }

        public decimal? StopFreq
        {
            get { return mcol.Count > 0 ? (decimal?)mcol.Keys.Last() : null; }
        }

        public float MaxValue
        {
            get { return _MaxAmp <= _MinAmp ? 0 : _MaxAmp; }
        }

        public float MinValue
        {
            get { return _MinAmp >= 0 ? -100 : _MinAmp; }
        }

        /// <summary>
        /// A second reading at the same frequency keeps the higher amplitude (peak hold), so
        /// files merged into one set show the strongest signal seen.
        /// </summary>
        public void Add(float Freq, float Amplitude)
        {
            clsSweepDataPoint existing;
            if (mcol.TryGetValue(Freq, out existing))
            {
                if (Amplitude > existing.Amplitude)
                {
                    existing.Amplitude = Amplitude;
                }
            }
            else
            {
                mcol.Add(Freq, new clsSweepDataPoint(Freq, Amplitude));
            }
            if (Amplitude > _MaxAmp) _MaxAmp = Amplitude;
            if (Amplitude < _MinAmp) _MinAmp = Amplitude;
        }

        /// <summary>
        /// Points at 0 MHz are left out.
        /// </summary>
        public void Add(clsSweepDataPoint DataPoint)
        {
            if (DataPoint.Frequency != 0)
            {
                Add(DataPoint.Frequency, DataPoint.Amplitude);
            }
        }

        public void Clear()
        {
            mcol.Clear();
            _MaxAmp = -1000.0f;
            _MinAmp = 1000.0f;
        }
        #endregion

        public DialogResult ShowMetaDataForm()
        {
            using (frmSweepMetaData MetaDataForm = new frmSweepMetaData())
            {
                MetaDataForm.SweepDataHead = this;
                return MetaDataForm.ShowDialog();
            }
        }

        #region ISerializable
        /// <summary>
        /// The SOAP formatter takes no generic types, so the points are stored as two arrays. Mono's
        /// SOAP reader loses typed decimal and DateTime values, so these go as text and ticks.
        /// </summary>
        protected clsSweepDataSet(SerializationInfo info, StreamingContext context)
        {
            DateTime = new DateTime(info.GetInt64("_DateTime"));
            DeviceName = info.GetString("_DeviceName");
            LocationName = info.GetString("_LocationName");
            Latitude = ParseCoordinate(info.GetString("_Latitude"));
            Longitude = ParseCoordinate(info.GetString("_Longitude"));
            IsOutdoors = info.GetBoolean("_IsOutdoors");
            IsExactLocation = info.GetBoolean("_IsExactLocation");
            AntennaType = info.GetInt32("_AntennaType");
            Notes = info.GetString("_Notes");
            IsHidden = info.GetBoolean("_IsHidden");
            WasSubmitted = info.GetBoolean("_WasSubmitted");
            DatabaseID = info.GetInt32("_DatabaseID");
            float[] Frequencies = (float[])info.GetValue("_Frequencies", typeof(float[]));
            float[] Amplitudes = (float[])info.GetValue("_Amplitudes", typeof(float[]));
            for (int i = 0; i < Frequencies.Length; i++)
            {
                Add(Frequencies[i], Amplitudes[i]);
            }
        }

        public void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            info.AddValue("_DateTime", DateTime.Ticks);
            info.AddValue("_DeviceName", DeviceName);
            info.AddValue("_LocationName", LocationName);
            info.AddValue("_Latitude", Latitude?.ToString(CultureInfo.InvariantCulture));
            info.AddValue("_Longitude", Longitude?.ToString(CultureInfo.InvariantCulture));
            info.AddValue("_IsOutdoors", IsOutdoors);
            info.AddValue("_IsExactLocation", IsExactLocation);
            info.AddValue("_AntennaType", AntennaType);
            info.AddValue("_Notes", Notes);
            info.AddValue("_IsHidden", IsHidden);
            info.AddValue("_WasSubmitted", WasSubmitted);
            info.AddValue("_DatabaseID", DatabaseID);
            info.AddValue("_Frequencies", mcol.Keys.ToArray());
            info.AddValue("_Amplitudes", mcol.Values.Select(p => p.Amplitude).ToArray());
        }

        private static decimal? ParseCoordinate(string value)
        {
            return value == null ? (decimal?)null : decimal.Parse(value, CultureInfo.InvariantCulture);
        }
        #endregion
    }
}
