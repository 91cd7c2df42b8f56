/*
 * Records a chosen screen region with the ScapLIB backend and turns the frames into an animated
 * GIF. Moving or resizing the ScreenShot dialog updates the region fields and label; Start
 * configures and starts the capture and the timers. Timer1 polls the backend for counters and
 * progress, and after 30 seconds queues the stop handler. The stop handler decompresses, waits for
 * Timer1 to report completion, encodes this session's jpg files into a GIF, deletes them and opens
 * a MainForm on the result. AutoStop, isDecoded, startTime and WhatToDisplay carry state between
 * the handlers and Timer1.
 */
using System.Runtime.InteropServices;
using ScapLIB;
using Gif.Components;
using IView.UI.Forms;
using System.IO;
using System.Security.Permissions;
using System.Drawing;
using System.Diagnostics;
using System.Reflection;
using System;
using System.Windows.Forms;
using AddTextToGif;

namespace Dorrodex
{
	public partial class Form1 : Form
	{
		private ScapCapture Cap;
		/// <summary>
		/// Set just after StartCapture. It drives the elapsed-time display and the 30-second stop,
		/// and only files with LastWriteTime at or after it are encoded.
		/// </summary>
		private DateTime startTime;
		private bool AutoStop;

		[DllImport("Shell32.dll")]
		private static extern int SHChangeNotify(int eventId, int flags, IntPtr item1, IntPtr item2);
		private bool isAreaSelected = false;
		/// <summary>
		/// Cleared before decompression starts; Timer1 sets it once decompression progress reads
		/// 100, which ends the wait loop in button2_Click.
		/// </summary>
		private bool isDecoded = false;
		private int wid = 0;
		private int heg = 0;
		private bool working = true;
		private string filename = "";

		public Form1()
		{
			FormClosed += new FormClosedEventHandler(Form1_FormClosed);
			Load += new EventHandler(Form1_Load);
			InitializeComponent();
			// screenShoter already exists here, because field initializers run before the
			// constructor body.
			screenShoter.Move += screenShoter_Move;
			screenShoter.Resize += screenShoter_Resize;
		}

		private string WhatToDisplay = "";
		private Rectangle rect;
		private ScreenShot screenShoter = new ScreenShot();
		private int locationx = 0;
		private int locationy = 0;
		private int lwidth = 0;
		private int nheight = 0;
		private int i = 1;
		[DllImport("User32.dll")]
		public static extern IntPtr GetDC(IntPtr hwnd);
		[DllImport("User32.dll")]
		public static extern void ReleaseDC(IntPtr hwnd, IntPtr dc);
		private void screenShoter_Move(object sender, EventArgs e)
		{
			getselectarea(sender);
		}

		private void screenShoter_Resize(object sender, EventArgs e)
		{
			getselectarea(sender);
		}

		private void getselectarea(object sender)
		{
			// The sender is screenShoter, the only object these handlers are attached to.
			// Recording uses rect, which is set in button6_Click, not these fields.
			ScreenShot currentControl = sender as ScreenShot;
			Rectangle rect = currentControl.ClientRectangle;
			Point location = currentControl.Location;
			label5.Text = "Selected Area X:" + location.X + ", Y:" + location.Y + ", Width:" + rect.Width + ", Height:" + rect.Height;
			locationx = location.X;
			locationy = location.Y;
			lwidth = rect.Width;
			nheight = rect.Height;
		}

		private void button6_Click(object sender, EventArgs e)
		{
			// ShowDialog blocks until the selection window closes, so rect takes its final
			// position and client size.
			screenShoter.ShowDialog();
			rect = new Rectangle(screenShoter.Location, screenShoter.ClientRectangle.Size);
			isAreaSelected = true;
		}

		private void button2_Click(object sender, EventArgs e)
		{
			try {
				Timer2.Enabled = false;
				button2.Enabled = false;
				// A stop by hand ends the recording, so the 30-second tick must not stop it again.
				AutoStop = false;
				isDecoded = false;
				ScapLIB.ScapCore.StopCapture();

				Timer2.Enabled = false;

				SHChangeNotify(0x8000000, 0x1000, IntPtr.Zero, IntPtr.Zero);
				WhatToDisplay = "D";

				// The loop below pumps messages so Timer1 keeps ticking; it ends only when a tick
				// in mode "D" sees the decompression bar at 100.
				ScapLIB.ScapCore.DecompressCapture(false);

				while (!isDecoded) {
					Application.DoEvents();
				}

				DecompProgressBar.Value = 100;

				Timer1.Enabled = false;

				label4.Text = "Creating Gif";

				DirectoryInfo ImagesFolder = new DirectoryInfo(textBox1.Text);
				// Only the jpg files written since the recording started are this session's frames.
				FileInfo[] ImageFiles = Array.FindAll(ImagesFolder.GetFiles("*.jpg", SearchOption.TopDirectoryOnly), f => f.LastWriteTime >= startTime);
				Array.Sort<FileInfo>(ImageFiles, new DateCompareFileInfo());
				// With no matching files Maximum becomes -1, which throws and lands in the outer
				// catch's message box.
				progressBar1.Maximum = ImageFiles.Length - 1;
				progressBar1.Value = 0;
				DecompProgressBar.Visible = false;
				progressBar1.Visible = true;
				DateTime savetime = DateTime.Now;
				// Hour (12-hour), minute, day of month, second: 3:07:09 PM on the 14th gives
				// "Captured03071409.gif".
				filename = savetime.ToString("hhmmddss") + ".gif";
				string filetocreate = Path.Combine(textBox1.Text, "Captured" + filename);
				filename = filetocreate;
				AnimatedGifEncoder e1 = new AnimatedGifEncoder();
				e1.Start(filetocreate);
				// In AnimatedGifEncoder a repeat count of 0 makes the GIF loop without end.
				e1.SetRepeat(0);

				e1.SetFrameRate(Convert.ToSingle(numericUpDown1.Value));

				// Frames are added from the end of the sorted array back to its start.
				for (int i = ImageFiles.Length - 1; i >= 0; i--) {
					// Each image is disposed after AddFrame, also when AddFrame throws, so its file is
					// released before the jpg deletion below.
					using (System.Drawing.Image tmp = System.Drawing.Image.FromFile(ImageFiles[i].FullName)) {
						e1.AddFrame(tmp);
						// With n frames Maximum is n-1, so the nth increment goes past it and
						// throws; this catch absorbs that.
						try {
							progressBar1.Value += 1;
						} catch (Exception ex) {
						}

						Application.DoEvents();
					}
				}

				e1.Finish();

				Cap = null;
				FolderBrowserDialog1 = null;

				// Only the frames captured in this session are deleted.
				string[] Files = Array.ConvertAll(ImageFiles, f => f.FullName);
				foreach (string file in Files) {
					try {
						File.Delete(file);
					} catch (Exception ex) {
					}
				}
			} catch (Exception ex) {
				MessageBox.Show(ex.Message);
				return;
			}

			progressBar1.Value = 0;
			DecompProgressBar.Value = 0;
			label4.Text = "";
			button7.Enabled = true;
			button1.Enabled = true;

			// Viewers from earlier recordings are closed first, so one result window stays open.
			if (OwnedForms.Length > 0) {
				foreach (Form f in OwnedForms) {
					f.Close();
					f.Dispose();
				}
			}

			MainForm Frm = new MainForm();
			Frm.SetFileName(filename);
			Frm.Show();
			// Places the viewer 10 px right of this form, tops aligned.
			Frm.Location = new Point((this.Location.X + this.Width) + 10, this.Location.Y);

			Frm.Owner = this;
		}

		private void button1_Click(object sender, EventArgs e)
		{
			if (textBox1.Text != "") {
				if (isAreaSelected) {
					button1.Enabled = false;
					button2.Enabled = true;
					int offwidth = 0;
					int w = 0;
					int r = 0;
					int offheight = 0;
					int h = 0;
					int a = 0;
					w = rect.Width;
					h = rect.Height;
					// w % 2 is only 0 or 1, so the branch below is skipped and odd sizes round
					// down: a width of 301 gives 300. The capture itself receives the unrounded
					// rect size.
					r = w % 2;
					offwidth = w - r;

					if (r > 1) {
						offwidth = offwidth + 2;
					}

					a = h % 2;
					offheight = h - a;

					if (a > 1) {
						offheight = offheight + 2;
					}

					wid = offwidth;
					heg = offheight;

					decimal Fr = numericUpDown1.Value;

					// DecimalPlaces is left at its default of 0, so Fr prints as a whole number
					// (minimum 10, default 25) and int.Parse accepts it.
					Cap = new ScapCapture(false, 20, int.Parse(Fr.ToString()), ScapLIB.ScapVideoFormats.ScapVideoFormat_AVI, ScapLIB.ScapImageFormats.ScapImageFormat_MJPEG, rect.X, rect.Y, rect.Width, rect.Height, textBox1.Text, "a2", "vid2");

					Cap.EnableMultipleDesktop();

					WhatToDisplay = "R";
					ScapLIB.ScapBackendConfig.ScapBackendSetup(Cap);
					// Timer1 polls every 10 ms for counters, progress and the auto-stop check.
					Timer1.Interval = 10;
					Timer1.Enabled = true;
					DecompProgressBar.Maximum = 100;
					EncodeProgressBar.Maximum = 100;
					ScapLIB.ScapCore.StartCapture();
					startTime = DateTime.Now;
					Timer2.Enabled = true;
					AutoStop = true;
				} else {
					MessageBox.Show("Please Select The Area First");
				}
			} else {
				MessageBox.Show("Please Select Output folder");
			}
		}

		private void button5_Click(object sender, EventArgs e)
		{
			FolderBrowserDialog1 = new FolderBrowserDialog();

			DialogResult result = FolderBrowserDialog1.ShowDialog();

			// On Cancel the previous folder stays in textBox1.
			if (result == DialogResult.OK) {
				textBox1.Text = FolderBrowserDialog1.SelectedPath;
			}
		}

		private void Timer1_Tick(object sender, EventArgs e)
		{
			try {
				int framecount = ScapLIB.ScapCore.GetCaptureCount();
				label1.Text = "Frame Count: " + framecount;
				double actualFPS = ScapLIB.ScapCore.GetActualFPS();
				label2.Text = "FPS: " + actualFPS;

				// Fractions are scaled to 0–100. A value outside a bar's range throws, and the
				// empty catch then skips the rest of that tick, including the isDecoded update.
				DecompProgressBar.Value = checked((int)Math.Round(ScapLIB.ScapCore.GetDecompressionProgress() * 100.0d));
				EncodeProgressBar.Value = checked((int)Math.Round(ScapLIB.ScapCore.GetEncodeProgress() * 100.0d));

				DateTime Status = DateTime.Now;
				TimeSpan TimeLapse = Status.Subtract(startTime);
				// TimeSpan.Seconds is only the seconds component (0-59), not the total, so this
				// fires at 30 seconds. AutoStop is cleared first so that later ticks, which keep
				// running while button2_Click pumps messages, do not stop the capture a second
				// time. button2_Click runs after this tick, as Mono does not tick a timer again
				// while its own tick runs.
				if (TimeLapse.Seconds >= 30 && AutoStop) {
					// Cleared before queuing so later ticks in the same 30–59 second window do not
					// queue a second stop.
					AutoStop = false;
					BeginInvoke(new EventHandler(button2_Click), null, EventArgs.Empty);
				}
				// "R" shows elapsed time while recording; "D" shows a wait text until the
				// decompression bar reads 100.
				switch (WhatToDisplay) {
					case "R":
						label4.Text = "Recording: " + TimeLapse;
						break;

					case "D":
						if (DecompProgressBar.Value != 100) {
							label4.Text = "Decoding Capture Please Wait ";
						} else {
							label4.Text = "";
							isDecoded = true;
						}
						break;
				}
			} catch (Exception ex) {
			}
		}

		private void button7_Click(object sender, EventArgs e)
		{
			// Passing a folder path to Process.Start opens it in the shell's file browser.
			Process.Start(textBox1.Text);
		}

		private void Form1_FormClosed(object sender, FormClosedEventArgs e)
		{
			Timer1.Stop();
			Timer1.Dispose();
			Timer2.Stop();
			Timer2.Dispose();
		}

		private void Form1_Load(object sender, EventArgs e)
		{
			// The default output folder is the executable's directory, replacing the designer's
			// text.
			string path = System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly().Location);
			textBox1.Text = path;
		}

		private void GetDemand()
		{
			// Requests read and read/write access to the output folder; a refusal is reported in a
			// message box, not thrown.
			FileIOPermission f = new FileIOPermission(FileIOPermissionAccess.Read, textBox1.Text);
			f.AddPathList(FileIOPermissionAccess.Read | FileIOPermissionAccess.Write, textBox1.Text);
			try {
				f.Demand();
			} catch (Exception ex) {
				MessageBox.Show(ex.Message);
			}
		}

		private void label4_Click(object sender, EventArgs e)
		{
		}

		private void button4_Click(object sender, EventArgs e)
		{
		}

		private void button3_Click(object sender, EventArgs e)
		{
		}

		private void progressBar1_Click(object sender, EventArgs e)
		{
		}
	}
}
