using System;
using System.IO;
using System.Linq;
using Xunit;

namespace DRALAVIA.Tests
{
    public class FilesTests
    {
        [Fact]
        public void SaveAndOpen_KeepsSystemsZonesCustomerAndTVChannels()
        {
            clsCoordination Coord = clsCoordination.GetSingleton();
            Coord.NewCoordination();
            Coord.RFSystemCollection.Add(542.5m, "Lead vocal", "Generic", "Band", "Zone 1", false);
            Coord.RFSystemCollection.Add(560.125m, "Guitar", "Generic", "Unassigned", "Stage Left", false);
            Coord.Customer.ShowName = "Spring Show";
            Coord.NTSCCollection.Add(14);
            Coord.DTVCollection.Add(30);
            Coord.UHFIMD3 = 0.35m;
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".dralavia");

            Coord.Write_Data(file);
            Coord.NewCoordination();
            Assert.True(Coord.Read_Data(file, true));

            Assert.Equal(new[] { 542.5m, 560.125m }, Coord.RFSystemCollection.Select(s => s.Freq));
            Assert.Equal(new[] { "Stage Left", "Zone 1" }, Coord.RFSystemCollection.Zone_List.OrderBy(z => z));
            Assert.Equal("Spring Show", Coord.Customer.ShowName);
            Assert.Equal(0.35m, Coord.UHFIMD3);
            Assert.Equal((short)14, Coord.NTSCCollection.ToList.Single().Channel);
            Assert.Equal((short)30, Coord.DTVCollection.ToList.Single().Channel);
            File.Delete(file);
        }
    }
}
