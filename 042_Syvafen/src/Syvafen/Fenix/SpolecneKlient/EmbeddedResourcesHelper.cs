/*
 * Loads images and icons embedded in the executing assembly under the Syvafen.Fenix.PackageService
 * resource prefix. GetResourceImage and GetResourceIcon return null when the resource is missing
 * or cannot be decoded. GetResourceIconFromImage also returns null for a missing resource, but it
 * lets decoding exceptions propagate. It scales the image into a square transparent bitmap, then
 * turns that bitmap into an icon.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.SpolecneKlient
{
    public class EmbeddedResourcesHelper
    {
        private Assembly asm;

        public EmbeddedResourcesHelper()
        {
            asm = Assembly.GetExecutingAssembly();
        }

        internal Image GetResourceImage(string ImageResourceFileName)
        {
            try
            {
                using (Stream sm = OpenResourceStream(ImageResourceFileName))
                {
                    if (sm == null)
                        return null;

                    // GDI+ images need their source stream to stay open, so the image is copied
                    // into a new Bitmap before the stream is disposed.
                    using (Image img = Image.FromStream(sm))
                        return new Bitmap(img);
                }
            }
            catch (Exception)
            {
                return null;
            }            
        }

        internal Icon GetResourceIcon(string IconResourceFileName)
        {
            try
            {
                using (Stream sm = OpenResourceStream(IconResourceFileName))
                {
                    if (sm == null)
                        return null;

                    return new Icon(sm);
                }
            }
            catch (Exception)
            {
                return null;
            }            
        }

        public Icon GetResourceIconFromImage(string ImageResourceFileName, int size = 32)
        {
            using (Stream sm = OpenResourceStream(ImageResourceFileName))
            {
                if (sm == null)
                    return null;

                using (var img = Image.FromStream(sm))
                {
                    return CreateIconFromBitmap(img, size);
                }
            }
        }

        /// <summary>
        /// The bare file name is prefixed with the namespace used for the resources; a wrong name
        /// gives null, not an exception.
        /// </summary>
        private Stream OpenResourceStream(string resourceName)
        {
            return asm.GetManifestResourceStream("Syvafen.Fenix.PackageService." + resourceName);
        }

        /// <summary>
        /// Fits the source inside a size-by-size square without distortion and centers it.
        /// </summary>
        private Icon CreateIconFromBitmap(Image source, int size = 32)
        {
            using (Bitmap bmp = new Bitmap(size, size, PixelFormat.Format32bppArgb))
            {
                using (Graphics gfx = Graphics.FromImage(bmp))
                {
                    gfx.Clear(Color.Transparent);
                    gfx.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic;

                    // Resize proportionally
                    float targetSize = Math.Min((float)size / source.Width, (float)size / source.Height);
                    int w = (int)(source.Width * targetSize);
                    int h = (int)(source.Height * targetSize);
                    int x = (size - w) / 2;
                    int y = (size - h) / 2;

                    gfx.DrawImage(source, new Rectangle(x, y, w, h));
                }

                // GetHicon creates an unmanaged handle that Icon.FromHandle does not take over, so
                // DestroyIcon must release it.
                IntPtr hIcon = bmp.GetHicon();
                try
                {
                    using (Icon icon = Icon.FromHandle(hIcon))
                    {
                        // Vrátí kopii, protože původní hIcon budeš uvolňovat
                        return (Icon)icon.Clone();
                    }
                }
                finally
                {
                    DestroyIcon(hIcon); // důležité před return!
                }
            }
        }

        /// <summary>
        /// Frees the handle produced by GetHicon in CreateIconFromBitmap.
        /// </summary>
        [DllImport("user32.dll", SetLastError = true)]
        private static extern bool DestroyIcon(IntPtr hIcon);
    }
}
