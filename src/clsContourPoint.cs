namespace DRALAVIA
{
    /// <summary>
    /// One point of a broadcast contour, in degrees (south and west negative).
    /// </summary>
    public class clsContourPoint
    {
        public double Latitude { get; set; }
        public double Longitude { get; set; }

        public clsContourPoint() { }

        public clsContourPoint(double Latitude, double Longitude)
        {
            this.Latitude = Latitude;
            this.Longitude = Longitude;
        }
    }
}
