namespace DRALAVIA
{
    /// <summary>
    /// A postal (ZIP) code and where it is.
    /// </summary>
    public class clsZipLocation
    {
        public string ZipCode { get; set; }
        public string City { get; set; }
        public string State { get; set; }
        public double Latitude { get; set; }
        public double Longitude { get; set; }
    }
}
