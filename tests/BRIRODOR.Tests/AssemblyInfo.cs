using Xunit;

// The tests share one program folder, one database and one display.
[assembly: CollectionBehavior(DisableTestParallelization = true)]
