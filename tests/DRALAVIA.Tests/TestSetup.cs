using Xunit;

// The program keeps its coordination, licence and models in singletons: tests run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]
