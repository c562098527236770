/*
 * Takes a text, a font name and an output path, prints both EvteNix encodings, writes the rendered
 * image when one is produced, and then prints the CRUFLEvteNix encodings through ICode39Fonts for
 * comparison.
 */
using System;
using System.IO;
using CRUFLEvteNix.Code39;

namespace Example
{
    // Encodes a text with EvteNix, writes the image of its encoding, and calls CRUFLEvteNix as the report host does.
    internal static class Program
    {
        private static void Main(string[] args)
        {
            if (args.Length != 3)
            {
                Console.WriteLine("usage: Example.exe TEXT FONT_NAME OUTPUT_FILE");
                return;
            }

            var fonts = new EvteNix.Code39.Code39Fonts();
            var code39 = fonts.Code39(args[0]);
            Console.WriteLine("EvteNix Code39: " + code39);
            Console.WriteLine("EvteNix Code39Check: " + fonts.Code39Check(args[0]));
            // The output file's extension picks the image type, so an unsupported extension such
            // as .tiff or an empty encoding gives null.
            var bytes = fonts.ToImageBytes(code39, args[1], 24f, 96f, Path.GetExtension(args[2]));
            if (bytes == null)
            {
                Console.WriteLine("No image for \"" + code39 + "\"");
            }
            else
            {
                File.WriteAllBytes(args[2], bytes);
                Console.WriteLine("Image written to " + args[2]);
            }

            // Typed as the interface, so only its members are called.
            ICode39Fonts report = new CRUFLEvteNix.Code39.Code39Fonts();
            Console.WriteLine("CRUFLEvteNix Code39: " + report.Code39(args[0]));
            Console.WriteLine("CRUFLEvteNix Code39Check: " + report.Code39Check(args[0]));
        }
    }
}
