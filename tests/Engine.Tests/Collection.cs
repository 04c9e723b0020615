using Xunit;

namespace Engine.Tests
{
    /// <summary>
    /// The engine is one process-wide instance, so its tests run one after the other.
    /// </summary>
    [CollectionDefinition("engine", DisableParallelization = true)]
    public class EngineCollection
    {
        public EngineCollection()
        {
        }
    }
}
