// Stand-in for the outside screen-capture library ScapLIB, with the members that Dorrodex calls.
// It grabs the set screen area at the set frame rate, keeps each frame JPEG-compressed, and
// writes the frames as .jpg files into the output folder on demand.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;

namespace ScapLIB
{
	public enum ScapVideoFormats { ScapVideoFormat_AVI }

	public enum ScapImageFormats { ScapImageFormat_MJPEG }

	public class ScapCapture
	{
		internal readonly int Fps;
		internal readonly Rectangle Area;
		internal readonly string OutputFolder;

		public ScapCapture(bool flag, int level, int fps, ScapVideoFormats videoFormat, ScapImageFormats imageFormat,
			int x, int y, int width, int height, string outputFolder, string captureName, string videoName)
		{
			Fps = fps;
			Area = new Rectangle(x, y, width, height);
			OutputFolder = outputFolder;
		}

		/// <summary>The X server shows all desktops as one screen, which the capture already covers.</summary>
		public void EnableMultipleDesktop()
		{
		}
	}

	public static class ScapBackendConfig
	{
		public static void ScapBackendSetup(ScapCapture capture)
		{
			ScapCore.Capture = capture;
		}
	}

	public static class ScapCore
	{
		internal static ScapCapture Capture;
		private static readonly List<KeyValuePair<DateTime, byte[]>> frames = new List<KeyValuePair<DateTime, byte[]>>();
		// Grabs on the caller's window thread: Mono's System.Drawing shares the X connection of
		// the windows, which another thread must not use.
		private static System.Windows.Forms.Timer timer;
		private static Bitmap bitmap;
		private static DateTime started;
		private static DateTime stopped;
		private static double decompressionProgress;

		public static void StartCapture()
		{
			frames.Clear();
			decompressionProgress = 0;
			bitmap = new Bitmap(Capture.Area.Width, Capture.Area.Height);
			started = DateTime.Now;
			stopped = DateTime.MaxValue;
			timer = new System.Windows.Forms.Timer { Interval = 1 };
			timer.Tick += (sender, e) => Grab();
			timer.Start();
		}

		public static void StopCapture()
		{
			timer.Dispose();
			bitmap.Dispose();
			stopped = DateTime.Now;
		}

		private static void Grab()
		{
			DateTime taken = DateTime.Now;
			using (Graphics g = Graphics.FromImage(bitmap))
				g.CopyFromScreen(Capture.Area.Location, Point.Empty, Capture.Area.Size);
			using (var jpeg = new MemoryStream())
			{
				bitmap.Save(jpeg, ImageFormat.Jpeg);
				frames.Add(new KeyValuePair<DateTime, byte[]>(taken, jpeg.ToArray()));
			}
			// The next frame is due at its place in the set frame rate.
			DateTime due = started.AddMilliseconds(frames.Count * 1000.0 / Capture.Fps);
			timer.Interval = Math.Max(1, (int)(due - DateTime.Now).TotalMilliseconds);
		}

		public static int GetCaptureCount()
		{
			return frames.Count;
		}

		public static double GetActualFPS()
		{
			double seconds = ((stopped < DateTime.Now ? stopped : DateTime.Now) - started).TotalSeconds;
			return seconds > 0 ? Math.Round(GetCaptureCount() / seconds, 1) : 0;
		}

		/// <summary>
		/// Writes the captured frames, oldest first, as .jpg files stamped with their capture time.
		/// The flag that Form1 passes (false) changes nothing here.
		/// </summary>
		public static void DecompressCapture(bool flag)
		{
			for (int n = 0; n < frames.Count; n++)
			{
				string file = Path.Combine(Capture.OutputFolder, "frame" + n.ToString("D6") + ".jpg");
				File.WriteAllBytes(file, frames[n].Value);
				File.SetLastWriteTime(file, frames[n].Key);
				decompressionProgress = (n + 1.0) / frames.Count;
			}
			decompressionProgress = 1;
		}

		public static double GetDecompressionProgress()
		{
			return decompressionProgress;
		}

		/// <summary>No caller starts a video encoding, so none is under way.</summary>
		public static double GetEncodeProgress()
		{
			return 0;
		}
	}
}
