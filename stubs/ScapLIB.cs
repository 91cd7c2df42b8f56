// Stand-in for the outside screen-capture library ScapLIB, with the members that Dorrodex calls.
// It grabs the set screen area at the set frame rate on a background thread, keeps each frame
// JPEG-compressed, and writes the frames as .jpg files into the output folder on demand.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Threading;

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
		private static Thread worker;
		private static volatile bool running;
		private static DateTime started;
		private static DateTime stopped;
		private static double decompressionProgress;

		public static void StartCapture()
		{
			lock (frames) frames.Clear();
			decompressionProgress = 0;
			started = DateTime.Now;
			running = true;
			worker = new Thread(Grab) { IsBackground = true };
			worker.Start();
		}

		public static void StopCapture()
		{
			running = false;
			worker?.Join();
			stopped = DateTime.Now;
		}

		private static void Grab()
		{
			ScapCapture capture = Capture;
			double interval = 1000.0 / capture.Fps;
			using (var bitmap = new Bitmap(capture.Area.Width, capture.Area.Height))
			using (Graphics g = Graphics.FromImage(bitmap))
			{
				for (int n = 0; running; n++)
				{
					double wait = n * interval - (DateTime.Now - started).TotalMilliseconds;
					if (wait > 0)
						Thread.Sleep((int)wait);
					DateTime taken = DateTime.Now;
					g.CopyFromScreen(capture.Area.Location, Point.Empty, capture.Area.Size);
					using (var jpeg = new MemoryStream())
					{
						bitmap.Save(jpeg, ImageFormat.Jpeg);
						lock (frames) frames.Add(new KeyValuePair<DateTime, byte[]>(taken, jpeg.ToArray()));
					}
				}
			}
		}

		public static int GetCaptureCount()
		{
			lock (frames) return frames.Count;
		}

		public static double GetActualFPS()
		{
			double seconds = ((running ? DateTime.Now : stopped) - started).TotalSeconds;
			return seconds > 0 ? Math.Round(GetCaptureCount() / seconds, 1) : 0;
		}

		/// <summary>
		/// Writes the captured frames, oldest first, as .jpg files stamped with their capture time.
		/// The flag that Form1 passes (false) changes nothing here.
		/// </summary>
		public static void DecompressCapture(bool flag)
		{
			KeyValuePair<DateTime, byte[]>[] captured;
			lock (frames) captured = frames.ToArray();
			for (int n = 0; n < captured.Length; n++)
			{
				string file = Path.Combine(Capture.OutputFolder, "frame" + n.ToString("D6") + ".jpg");
				File.WriteAllBytes(file, captured[n].Value);
				File.SetLastWriteTime(file, captured[n].Key);
				decompressionProgress = (n + 1.0) / captured.Length;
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
