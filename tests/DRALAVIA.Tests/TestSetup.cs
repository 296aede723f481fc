using Xunit;

// The program keeps its coordination, licence and models in singletons: tests run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace DRALAVIA.Tests
{
    internal static class Presets
    {
        /// <summary>Builds the built-in models once, whatever user models other tests added.</summary>
        internal static void Build()
        {
            if (!System.Linq.Enumerable.Any(Program.PresetModels.ToList(), Model => Model.IsPrebuilt))
            {
                clsPresetModels.Create_Preset_Models();
            }
        }
    }
}
