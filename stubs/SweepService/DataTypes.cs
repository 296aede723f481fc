// Stand-in for the data contracts of the DRALAVIA sweep-sharing web service, as its generated
// service reference (DRALAVIA_Sweep_Service) names them. Only the members DRALAVIA uses.
using System;

namespace DRALAVIA.DRALAVIA_Sweep_Service
{
    public class UserType
    {
        public int DRALAVIALicenseID { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string Company { get; set; }
        public string Email { get; set; }
        public bool KeepPrivate { get; set; }
    }

    public class ISweepDataType
    {
        public enum AntennaEnum { Unknown, Omni, Directional, Antenna_System }

        public string LocationName { get; set; }
        public decimal Latitude { get; set; }
        public decimal Longitude { get; set; }
        public bool isExactLocation { get; set; }
        public bool isOutdoors { get; set; }
        public string Device { get; set; }
        public DateTime SweepDate { get; set; }
        public string Notes { get; set; }
        /// <summary>Number of point strings still to come in SubmitSweepData calls.</summary>
        public int SuccessCounter { get; set; }
        /// <summary>Points as "freq,amp|" strings.</summary>
        public string[] SweepData { get; set; }
        public AntennaEnum Antenna { get; set; }
    }

    public class ISweepSubmissionType
    {
        public UserType User { get; set; }
        public ISweepDataType Sweep { get; set; }
    }

    public class ISweepDataFragment
    {
        public int RecordID { get; set; }
        public string[] SweepData { get; set; }
    }

    public class wsSweepDataResponse
    {
        public bool Succeeded { get; set; }
        public int NewRecordID { get; set; }
        public string Message { get; set; }
    }

    public class INearbySweeps
    {
        public int ID { get; set; }
        public string LocationName { get; set; }
        public decimal? Latitude { get; set; }
        public decimal? Longitude { get; set; }
        public bool isExactLocation { get; set; }
        public bool isOutdoors { get; set; }
        public string Device { get; set; }
        public DateTime SweepDate { get; set; }
        public string Notes { get; set; }
        public ISweepDataType.AntennaEnum Antenna { get; set; }
        public int? DataPoints { get; set; }
        /// <summary>Kilometres from the searched place.</summary>
        public decimal? Distance { get; set; }
        /// <summary>Bearing in degrees from the searched place.</summary>
        public decimal? Azimuth { get; set; }
    }
}
