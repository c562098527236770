/*
 * Renders a string as a black-on-white bitmap sized to the measured text and returns it encoded as
 * PNG, JPEG, GIF or BMP. The font is created first, and the text is measured on a throwaway 1x1
 * bitmap at the requested DPI. A bitmap of that size is then allocated and the text is drawn as a
 * filled glyph path before encoding. Nested using blocks dispose each GDI+ object.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Text;
using System.IO;

namespace EvteNix
{
    internal static class ImageMaker
    {
        /// <summary>
        /// convert font to image
        /// </summary>
        /// <param name="fontFamily">获取所引用FontFamily的名称</param>
        /// <param name="imageText">字符生成的图片</param>
        /// <param name="fontSize">字体大小</param>
        /// <param name="dpi">图片分辨率 (DPI)</param>
        /// <param name="imageType">.gif;  .JPG; .BMP; .PNG</param>
        /// <returns>the image bytes, or null if the text is empty or the image type is unknown</returns>
        public static byte[] ToImageBytes(string fontFamily, string imageText, float fontSize, float dpi = 96f, string imageType = "png")
        {
            // Empty or null text returns null before any GDI+ object is created.
            if (string.IsNullOrEmpty(imageText))
                return null;

            using (var theFont = new Font(fontFamily, fontSize))
            {
                // When the requested family is not installed, the created font reports a different
                // name. The text is then replaced by a fixed message containing the requested
                // name, so the image shows that message instead of barcode glyphs.
                if (!string.Equals(theFont.Name, fontFamily, StringComparison.CurrentCultureIgnoreCase))
                {
                    imageText = "条形码ImageMaker ToImageBytes 得到Font对象,FontName:" + fontFamily + " 是 ";
                }
                //calculate exact image size:
                SizeF textSize;
                // The measuring surface gets the same DPI as the final bitmap so the measured size
                // matches the output resolution.
                using (var measureBitmap = new Bitmap(1, 1, PixelFormat.Format32bppRgb))
                {
                    measureBitmap.SetResolution(dpi, dpi);
                    using (var g = Graphics.FromImage(measureBitmap))
                    {
                        g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit;
                        // This size becomes the output bitmap's dimensions, truncated to whole
                        // pixels by the int casts.
                        textSize = g.MeasureString(imageText, theFont);
                    }
                }

                //image with accurate size:
                using (var bmp = new Bitmap((int)textSize.Width, (int)textSize.Height, PixelFormat.Format32bppRgb))
                {
                    // Set resolution to the requested DPI
                    bmp.SetResolution(dpi, dpi);
                    using (var g = Graphics.FromImage(bmp))
                    {
                        //antialiasing
                        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
                        g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit;
                        // Format32bppRgb has no alpha channel, so the white fill gives a defined
                        // background under the black path.
                        g.Clear(Color.White);

                        // Convert font size to pixels, considering DPI
                        float fontSizeInPixels = theFont.SizeInPoints / 72 * g.DpiX;

                        using (var gp = new System.Drawing.Drawing2D.GraphicsPath())
                        {
                            // AddString expects the em size in pixels, hence the point-to-pixel
                            // conversion above: 12 pt at 96 DPI becomes 12 / 72 * 96 = 16 pixels,
                            // and at 300 DPI 50 pixels. The style is always Regular whatever the
                            // font's own style.
                            gp.AddString(imageText, theFont.FontFamily, (int)FontStyle.Regular, fontSizeInPixels, new Point(0, 0), StringFormat.GenericTypographic);
                            g.FillPath(Brushes.Black, gp);
                        }

                        using (var ms = new MemoryStream())
                        {
                            ImageFormat format = null;
                            // "PNG", "png" and ".Png" all become ".png", and both jpg and jpeg
                            // select JPEG. Any other value returns null after all drawing is done.
                            var fileExtension = "." + imageType.ToLower().TrimStart('.');

                            if (fileExtension.Equals(".png"))
                            {
                                format = ImageFormat.Png;
                            }
                            else if (fileExtension.Equals(".jpg") || fileExtension.Equals(".jpeg"))
                            {
                                format = ImageFormat.Jpeg;
                            }
                            else if (fileExtension.Equals(".gif"))
                            {
                                format = ImageFormat.Gif;
                            }
                            else if (fileExtension.Equals(".bmp"))
                            {
                                format = ImageFormat.Bmp;
                            }
                            // Check if format is valid
                            if (format == null)
                                return null; // Return null if the format is null
                            bmp.Save(ms, format); // Save image in selected format

                            // ToArray copies the encoded bytes out before the stream is disposed.
                            return ms.ToArray();
                        }
                    }
                }
            }
        }
    }
}
