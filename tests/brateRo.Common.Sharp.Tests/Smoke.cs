using Xunit;
namespace brateRo.Common.Sharp.Tests
{
    public class Smoke
    {
        [Fact]
        public void Runs() { Assert.True(true); }
    }
}
