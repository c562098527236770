/*
 * Renders a string in black on a white bitmap and returns the bitmap encoded as image bytes. The
 * text is first measured on a 1×1 bitmap at the requested DPI to size the canvas. It is then drawn
 * as a filled GraphicsPath rather than with DrawString. Empty data or an unsupported format name
 * yields null.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Text;
using System.IO;

namespace EvteNix
{
    /// <summary>
    /// Converts specified data to bytes describing an image.
    /// </summary>
    /// <remarks>This class only supports PNG, JPEG, GIF and BMP encoders.</remarks>
    internal static class ImageMaker
    {
        public static byte[] ToImageBytes(string sFontWanted, string sData, float fFontSize, float fDpi = 96, string sImageType = "png")
        {
            if (string.IsNullOrEmpty(sData))
                return null;

            using (var font = new Font(sFontWanted, fFontSize))
            {
                // GDI+ substitutes a fallback family when the requested font is missing, so a name
                // mismatch means substitution. In that case a readable message is rendered in
                // place of the data, instead of the data in the wrong glyphs.
                if (!string.Equals(font.Name, sFontWanted, StringComparison.CurrentCultureIgnoreCase))
                    sData = "Required font " + sFontWanted + " is unavailable.\n";

                //Get the drawing area
                SizeF textSize;
                // Measuring uses the same DPI as the output bitmap, so the measured size matches
                // the surface the text is drawn on.
                using (var bmpMeasure = new Bitmap(1, 1, PixelFormat.Format32bppRgb))
                {
                    bmpMeasure.SetResolution(fDpi, fDpi);
                    using (var graphMeasure = Graphics.FromImage(bmpMeasure))
                    {
                        graphMeasure.TextRenderingHint = TextRenderingHint.AntiAliasGridFit;
                        textSize = graphMeasure.MeasureString(sData, font);
                    }
                }

                //Render
                using (var bm = new Bitmap((int) textSize.Width, (int) textSize.Height, PixelFormat.Format32bppRgb))
                {
                    // The resolution must match here because the em size passed to AddString is
                    // derived from graph.DpiX.
                    bm.SetResolution(fDpi, fDpi);

                    using (var graph = Graphics.FromImage(bm))
                    {
                        graph.SmoothingMode = SmoothingMode.HighQuality;
                        graph.TextRenderingHint = TextRenderingHint.AntiAliasGridFit;
                        graph.Clear(Color.White);
                        //Start text rendering
                        var emSize = (font.SizeInPoints/72)*graph.DpiX;
                        using (var fontPath = new GraphicsPath())
                        {
                            // AddString takes its size in surface units, so the point size is
                            // converted to pixels: 12 pt at 96 DPI gives 12/72×96 = 16. The style
                            // is always Regular, whatever style the font carries.
                            fontPath.AddString(sData, font.FontFamily, (int)FontStyle.Regular, emSize, new Point(0, 0), StringFormat.GenericTypographic);
                            graph.FillPath(Brushes.Black, fontPath);
                        }

                        //Wrap in memorystream, then return the bytes
                        using (var ms = new MemoryStream())
                        {
                            ImageFormat imgTarget = null;
                            switch (sImageType.ToLower())
                            {
                                case "png":
                                    imgTarget = ImageFormat.Png;
                                    break;
                                case "jpg":
                                case "jpeg":
                                    imgTarget = ImageFormat.Jpeg;
                                    break;
                                case "gif":
                                    imgTarget = ImageFormat.Gif;
                                    break;
                                case "bmp":
                                    imgTarget = ImageFormat.Bmp;
                                    break;
                            }
                            // An unrecognised format name returns null only after rendering,
                            // without writing anything to the stream.
                            if (imgTarget == null) return null;
                            bm.Save(ms, imgTarget);
                            return ms.ToArray();
                        }
                    }
                }
            }
        }
    }
}
