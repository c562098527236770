/*
 * Exposes the barcode text helpers and the text-to-image renderer to COM callers through a dual
 * interface with fixed dispatch IDs. Each method forwards directly to an internal static helper,
 * so instances hold no state.
 */
using System;
using System.Runtime.InteropServices;

namespace EvteNix.Code39
{
    [ClassInterface(ClassInterfaceType.None)]
    [GuidAttribute("01A5CF81-CABF-4544-B7A2-C700026B3492")]
    public class Code39Fonts : ICode39Fonts
    {

        public string Code39(string strBarcode)
        {
            return EvteNix.Code39F.Code39(strBarcode);
        }

        public string Code39Check(string strBarcode)
        {
            return EvteNix.Code39F.Code39check(strBarcode);
        }

        /// <summary>
        /// ImageMaker takes the font name before the text, so the first two arguments swap places
        /// here. The dpi and imageType defaults match the interface declaration.
        /// </summary>
        public Byte[] ToImageBytes(string strText, string fontName, float fontSize, float dpi = 96f, string imageType = "png")
        {
            return EvteNix.ImageMaker.ToImageBytes(fontName, strText, fontSize, dpi, imageType);
        }
    }

    [Guid("01933F94-8202-4AE4-B41F-A7171010AF9B")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICode39Fonts
    {
        [DispId(1)]
        string Code39(string strBarcode);

        [DispId(2)]
        string Code39Check(string strBarcode);

        [DispId(3)]
        byte[] ToImageBytes(string stringText, string fontName, float fontSize, float dpi = 96f, string imageType = "png");
    }
}
