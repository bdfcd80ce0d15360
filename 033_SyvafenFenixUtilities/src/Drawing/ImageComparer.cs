/*
 * Decides whether two images match pixel for pixel. AreSame settles null inputs and stores both
 * images in fields. It then checks size before copying each image into a Bitmap and comparing
 * colors at every coordinate, stopping at the first difference.
 */
using System.Drawing;

namespace Syvafen.Fenix.Utilities.Drawing
{
	public class ImageComparer
	{
		private Image _first;
		private Image _second;

		public bool AreSame(Image first, Image second)
		{
			//test input values
			if (first == null & second == null)
			{
				return true;
			}
			if (first == null | second == null)
			{
				return false;
			}

			_first = first;
			_second = second;
	
			// The size check runs first so the pixel loop never reads past the second bitmap's
			// bounds.
			return canComparePixels() && haveSamePixels();
		}

		private bool canComparePixels()
		{
			return _first.Size.Equals(_second.Size);
		}

		private bool haveSamePixels()
		{
			Bitmap firstBitmap = null;
			Bitmap secondBitmap = null;
			firstBitmap = new Bitmap(_first);
			secondBitmap = new Bitmap(_second);

			for (int w = 0; w <= firstBitmap.Width - 1; w++)
			{
				for (int h = 0; h <= firstBitmap.Height - 1; h++)
				{					
					Color firstPixel = firstBitmap.GetPixel(w, h);
					Color secondPixel = secondBitmap.GetPixel(w, h);
					if (firstPixel != secondPixel)
					{
						return false;
					}
				}
			}
			return true;
		}
	}
}
