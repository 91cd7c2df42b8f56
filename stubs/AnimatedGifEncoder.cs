// Stand-in for the outside GIF-encoding library Gif.Components, with the members that this
// program calls. SixLabors.ImageSharp does the encoding.
using System.Drawing;
using System.Drawing.Imaging;
using SixLabors.ImageSharp;
using SixLabors.ImageSharp.Formats.Gif;
using SixLabors.ImageSharp.PixelFormats;

namespace Gif.Components
{
	public class AnimatedGifEncoder
	{
		private string path;
		private int delay;
		private int repeat;
		private Image<Bgra32> gif;

		public void Start(string file)
		{
			path = file;
		}

		/// <summary>Delay of each frame added from now on, in milliseconds.</summary>
		public void SetDelay(int ms)
		{
			delay = ms;
		}

		/// <summary>How often the GIF plays again; 0 plays it forever.</summary>
		public void SetRepeat(int count)
		{
			repeat = count;
		}

		public void SetFrameRate(float fps)
		{
			delay = (int)System.Math.Round(1000f / fps);
		}

		public void AddFrame(System.Drawing.Image image)
		{
			using (var bitmap = new Bitmap(image))
			{
				var area = new System.Drawing.Rectangle(0, 0, bitmap.Width, bitmap.Height);
				BitmapData data = bitmap.LockBits(area, ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
				var pixels = new byte[data.Stride * data.Height];
				System.Runtime.InteropServices.Marshal.Copy(data.Scan0, pixels, 0, pixels.Length);
				bitmap.UnlockBits(data);
				var frame = SixLabors.ImageSharp.Image.LoadPixelData<Bgra32>(pixels, bitmap.Width, bitmap.Height);
				frame.Frames.RootFrame.Metadata.GetGifMetadata().FrameDelay = (delay + 5) / 10;
				if (gif == null)
				{
					gif = frame;
					return;
				}
				gif.Frames.AddFrame(frame.Frames.RootFrame);
				frame.Dispose();
			}
		}

		public void Finish()
		{
			gif.Metadata.GetGifMetadata().RepeatCount = (ushort)repeat;
			gif.SaveAsGif(path);
			gif.Dispose();
			gif = null;
		}
	}
}
