using Xunit;

namespace Prints.Tests
{
    /// <summary>The engine and the prints are process-wide instances: their tests run one after the other.</summary>
    [CollectionDefinition("engine", DisableParallelization = true)]
    public class EngineCollection
    {
    }
}
