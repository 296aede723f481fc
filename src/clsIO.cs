using System.IO;

namespace DRALAVIA
{
    internal static class clsIO
    {
        /// <summary>
        /// The program's common data folder, created when it does not exist yet.
        /// </summary>
        internal static string subGetProgramDataDir()
        {
            string path = clsCoordination.CommonAppDataPath;
            Directory.CreateDirectory(path);
            return path;
        }
    }
}
