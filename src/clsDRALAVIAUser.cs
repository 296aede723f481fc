namespace DRALAVIA
{
    /// <summary>
    /// The licensed user named with a sweep upload.
    /// </summary>
    public class clsDRALAVIAUser
    {
        public int LicenseID { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string Company { get; set; }
        public string Email { get; set; }
        public bool KeepPrivate { get; set; }
    }
}
