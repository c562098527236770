using CRUFLEvteNix.Code39;
using Xunit;

namespace CRUFLEvteNix.Tests
{
    // Calls the user functions as the report host does: through ICode39Fonts.
    public class Code39FontsTests
    {
        private readonly ICode39Fonts fonts = new Code39Fonts();

        [Fact]
        public void Code39EncodesTheText()
        {
            Assert.Equal("512348", fonts.Code39("1234"));
        }

        [Fact]
        public void Code39CheckAddsTheCheckCharacter()
        {
            Assert.Equal("6HELLO%201293", fonts.Code39Check("HELLO 12"));
        }
    }
}
