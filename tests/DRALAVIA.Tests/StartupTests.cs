/*
 * Checks start-up state. One test builds the built-in models through the shared Presets helper,
 * then checks their number, one model's preset list and that every ModelID is unique. The other
 * test resets the singleton coordination, then checks its default zones, its empty system list and
 * that it is not marked dirty.
 */
using System.Linq;
using Xunit;

namespace DRALAVIA.Tests
{
    public class StartupTests
    {
        [Fact]
        public void StartBuildsEveryPresetModelWithItsPresets()
        {
            // Build creates the models only when no prebuilt model exists yet, so this test gets
            // the same models whichever test ran first.
            Presets.Build();

            var Models = Program.PresetModels.ToList();
            Assert.True(Models.Count(Model => Model.IsPrebuilt) > 400);
            Assert.Contains(Models, Model => Model.Make == "Generic" && Model.Model == "Generic");
            clsSystem PGX = Models.Single(Model => Model.Make == "Shure" && Model.Model == "PGX" && Model.Range == "L5");
            Assert.Equal(86, PGX.PresetCount);
            Assert.Equal(644.125m, PGX.PresetFreq(1));
            // A system finds its model by ModelID, so no two models share one.
            Assert.Equal(Models.Count, Models.Select(Model => Model.ModelID).Distinct().Count());
        }

        [Fact]
        public void NewCoordinationHasTheDefaultZonesAndNoSystems()
        {
            clsCoordination Coord = clsCoordination.GetSingleton();
            Coord.AnalogBroadcastType = clsCoordination.Analog_Broadcast_Type.NTSC;
            Coord.NewCoordination();

            Assert.Equal("Zone 1", Coord.ActiveZoneName);
            Assert.Empty(Coord.RFSystemCollection.ToList());
            Assert.Contains(Coord.Active_Zones.ToList, Zone => Zone.Name == "Ch 37, RA and Medical" && Zone.Deny);
            Assert.False(Coord.IsDirty);
        }
    }
}
