/*
 * Checks the EvteNix Code39 encoder: plain and check-character encodings, including asterisks,
 * spaces, lowercase and empty input, and rendering encoded text to image bytes with a named font.
 * Image tests read the format from the leading signature bytes and the size by loading the bytes
 * back in Width.
 */
using System.Drawing;
using System.IO;
using System.Linq;
using EvteNix.Code39;
using Xunit;

namespace EvteNix.Tests
{
    public class Code39FontsTests
    {
        private readonly Code39Fonts fonts = new Code39Fonts();
        private static readonly string InstalledFont = FontFamily.GenericSansSerif.Name;

        [Fact]
        public void Code39WrapsTheTextInStartAndStopCharacters()
        {
            Assert.Equal("512348", fonts.Code39("1234"));
        }

        [Fact]
        public void Code39CheckAddsTheCharsetPositionSumModulo43()
        {
            // H17 E14 L21 L21 O24 space38 1 2: 138 % 43 = 9
            Assert.Equal("6HELLO%201293", fonts.Code39Check("HELLO 12"));
        }

        /// <summary>
        /// In the second row A10, space38 and B11 sum to 59, and 59 % 43 = 16 gives check character
        /// G; lowercase and empty input both encode to empty strings.
        /// </summary>
        [Theory]
        [InlineData("*AB*", "*AB*", "*ABL*")]
        [InlineData("A B", "5A%20B8", "6A%20BG3")]
        [InlineData("ab", "", "")]
        [InlineData("", "", "")]
        public void EncodingRules(string input, string code39, string code39Check)
        {
            Assert.Equal(code39, fonts.Code39(input));
            Assert.Equal(code39Check, fonts.Code39Check(input));
        }

        [Fact]
        public void ToImageBytesGivesTheRequestedImageType()
        {
            var png = fonts.ToImageBytes("512348", InstalledFont, 24f);
            // PNG signature bytes; the three-argument call renders PNG.
            Assert.Equal(new byte[] { 0x89, 0x50, 0x4E, 0x47 }, png.Take(4));
            Assert.True(Width(png) > 0);
            Assert.Equal(new byte[] { 0xFF, 0xD8 }, fonts.ToImageBytes("512348", InstalledFont, 24f, 96f, ".jpg").Take(2));
            Assert.Null(fonts.ToImageBytes("512348", InstalledFont, 24f, 96f, ".tiff"));
            Assert.Null(fonts.ToImageBytes("", InstalledFont, 24f));
        }

        [Fact]
        public void ToImageBytesDrawsAMessageForAMissingFont()
        {
            var missing = fonts.ToImageBytes("1", "No Such Font 39", 24f);
            // A missing font gives an image over four times wider than the one-character barcode,
            // since a message is drawn instead.
            Assert.True(Width(missing) > 4 * Width(fonts.ToImageBytes("1", InstalledFont, 24f)));
        }

        private static int Width(byte[] image)
        {
            using (var bitmap = Image.FromStream(new MemoryStream(image)))
                return bitmap.Width;
        }
    }
}
