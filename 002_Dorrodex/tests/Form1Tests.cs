/*
 * Drives Form1 through its buttons and through private members found by reflection, checking the
 * output folder, area selection, recording limits and the GIF written at the end. Each test gets
 * its own temporary folder and a shown form, and Dispose closes every open form before deleting
 * that folder. A modal dialog blocks the click that opens it, so WhenDialog arms a timer before
 * the click, and the dialog's own message loop runs the tick that finds and answers it. Pump keeps
 * messages and timers running while a test waits. Tests run one at a time because they share
 * Application.OpenForms and the capture library's static state.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using AddTextToGif;
using static SixLabors.ImageSharp.MetadataExtensions;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Dorrodex.Tests
{
	/// <summary>Drives Form1 ("Capture GIF") as a user would, under Xvfb.</summary>
	public class Form1Tests : IDisposable
	{
		/// <summary>
		/// xUnit builds a new instance for each test, so each test writes into a fresh folder.
		/// </summary>
		private readonly string folder = Path.Combine(Path.GetTempPath(), "Dorrodex.Tests." + Guid.NewGuid().ToString("N"));
		private readonly Form1 form = new Form1();

		public Form1Tests()
		{
			Directory.CreateDirectory(folder);
			// PerformClick does nothing on a button that cannot be selected, so the form must be
			// visible.
			form.Show();
		}

		public void Dispose()
		{
			// Copied first, because closing a form removes it from OpenForms during the loop.
			foreach (Form open in Application.OpenForms.Cast<Form>().ToList())
				open.Close();
			Pump(100);
			Directory.Delete(folder, true);
		}

		/// <summary>
		/// Tries a property of that name first, then a field, including non-public instance
		/// members.
		/// </summary>
		private static T Get<T>(object owner, string name)
		{
			const BindingFlags flags = BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance;
			PropertyInfo property = owner.GetType().GetProperty(name, flags);
			return (T)(property != null ? property.GetValue(owner) : owner.GetType().GetField(name, flags).GetValue(owner));
		}

		private T Get<T>(string name) => Get<T>(form, name);

		private void Click(string button) => Get<Button>(button).PerformClick();

		/// <summary>
		/// Sleeping alone would starve this thread's timers; DoEvents lets them fire while the test
		/// waits.
		/// </summary>
		private static void Pump(int milliseconds)
		{
			var watch = Stopwatch.StartNew();
			while (watch.ElapsedMilliseconds < milliseconds) {
				Application.DoEvents();
				System.Threading.Thread.Sleep(10);
			}
		}

		/// <summary>Once a modal dialog of the kind opens, a timer hands it to answer.</summary>
		private static void WhenDialog(string kind, Action<Form> answer)
		{
			var timer = new Timer { Interval = 100 };
			timer.Tick += (s, e) => {
				// Matching on the type name needs no reference to the dialog class; Visible skips
				// a modal form not yet shown.
				Form dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal && f.Visible && f.GetType().Name == kind);
				if (dialog == null)
					return;
				// Stopped before answering, so a dialog that stays open is not handled twice.
				timer.Stop();
				answer(dialog);
			};
			timer.Start();
		}

		/// <summary>Clicks the button and returns the text of the message box it shows, if any.</summary>
		private string MessageOf(string button)
		{
			// Stays null when the click shows no message box.
			string message = null;
			WhenDialog("MessageBoxForm", box => {
				message = Get<string>(box, "msgbox_text");
				box.Close();
			});
			// Click returns only once the modal box is closed, so message is set by then.
			Click(button);
			return message;
		}

		/// <summary>Chooses the test's folder as output and a window's client area as the area.</summary>
		private Form SelectAreaOverAWindow()
		{
			// A borderless black window at a fixed place gives the recording known content.
			var target = new Form { FormBorderStyle = FormBorderStyle.None, StartPosition = FormStartPosition.Manual, Location = new Point(40, 300), Size = new Size(80, 60), BackColor = Color.Black };
			target.Show();
			Get<TextBox>("textBox1").Text = folder;
			WhenDialog("ScreenShot", selector => {
				selector.Location = target.Location;
				selector.ClientSize = target.Size;
				selector.Close();
			});
			Click("button6");
			// The later checks expect ten frames a second.
			Get<NumericUpDown>("numericUpDown1").Value = 10;
			Pump(300);
			return target;
		}

		[Fact]
		public void Browse_ChoosesTheOutputFolder()
		{
			// Before browsing, the output folder is the entry assembly's directory.
			Assert.Equal(Path.GetDirectoryName(Assembly.GetEntryAssembly().Location), Get<TextBox>("textBox1").Text);

			WhenDialog("DialogForm", dialog => {
				Get<FolderBrowserDialog>("FolderBrowserDialog1").SelectedPath = folder;
				dialog.Controls.OfType<Button>().First(b => b.Text == "OK").PerformClick();
			});
			Click("button5");

			Assert.Equal(folder, Get<TextBox>("textBox1").Text);
		}

		[Fact]
		public void SelectArea_ShowsTheSelectorsArea_AndTakesIt()
		{
			string shown = null;
			WhenDialog("ScreenShot", selector => {
				selector.ClientSize = new Size(200, 150);
				selector.Location = new Point(30, 40);
				// Lets Form1 handle the move and resize before the label is read.
				Application.DoEvents();
				shown = Get<Label>("label5").Text;
				selector.Close();
			});
			Click("button6");

			Assert.Equal("Selected Area X:30, Y:40, Width:200, Height:150", shown);
			Assert.Equal(new Rectangle(30, 40, 200, 150), Get<Rectangle>("rect"));
			Assert.True(Get<bool>("isAreaSelected"));
		}

		[Fact]
		public void Start_WantsAFolderAndAnArea_ThenRecordsUntil30Seconds()
		{
			Get<TextBox>("textBox1").Text = "";
			// The folder is checked before the area, so the second message shows only once a
			// folder is set.
			Assert.Equal("Please Select Output folder", MessageOf("button1"));
			Get<TextBox>("textBox1").Text = folder;
			Assert.Equal("Please Select The Area First", MessageOf("button1"));
			Assert.True(Get<Button>("button1").Enabled);
			Assert.False(Get<Button>("button2").Enabled);

			SelectAreaOverAWindow();
			Click("button1");
			var watch = Stopwatch.StartNew();
			Pump(1500);

			Assert.StartsWith("Recording: ", Get<Label>("label4").Text);
			Assert.False(Get<Button>("button1").Enabled);
			Assert.True(Get<Button>("button2").Enabled);
			int frames = ScapLIB.ScapCore.GetCaptureCount();
			// Example: after 1.5 s at ten frames a second, at most about 17 frames; the 2 allows
			// for timer slack.
			Assert.InRange(frames, 5, watch.Elapsed.TotalSeconds * 10 + 2);

			// Started 30 seconds ago: the next tick stops the recording and makes the GIF.
			typeof(Form1).GetField("startTime", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(form, DateTime.Now.AddSeconds(-30));
			Pump(1000);
			Assert.Single(Directory.GetFiles(folder, "Captured*.gif"));
			Assert.True(Get<Button>("button1").Enabled);
		}

		[Fact]
		public void Stop_AsThe30SecondsPass_StopsOnce()
		{
			SelectAreaOverAWindow();
			Click("button1");
			Pump(500);
			// Stopped by hand as the 30 seconds pass: the tick during decoding must not stop it again.
			typeof(Form1).GetField("startTime", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(form, DateTime.Now.AddSeconds(-30));
			// Stopping shows no message box, so null is expected.
			Assert.Null(MessageOf("button2"));
			Pump(1000);

			Assert.Single(Directory.GetFiles(folder, "Captured*.gif"));
			// The frame files written while decoding are removed once the GIF is made.
			Assert.Empty(Directory.GetFiles(folder, "*.jpg"));
			// Only one viewer opened, so the GIF was made once.
			Assert.Single(form.OwnedForms.OfType<MainForm>());
		}

		[Fact]
		public void Stop_MakesALoopingGifInCaptureOrder_AndOpensIt()
		{
			Form target = SelectAreaOverAWindow();
			// The user's own picture in the output folder stays out of the GIF and in place.
			string own = Path.Combine(folder, "own.jpg");
			using (var picture = new Bitmap(Get<Rectangle>("rect").Width, Get<Rectangle>("rect").Height))
				picture.Save(own, System.Drawing.Imaging.ImageFormat.Jpeg);
			Click("button1");
			// The window grows lighter while it is recorded.
			for (int step = 0; step < 20; step++) {
				// Brightness climbs by 12 each step, from 0 up to 228.
				target.BackColor = Color.FromArgb(step * 12, step * 12, step * 12);
				Pump(100);
			}
			Click("button2");
			int frames = ScapLIB.ScapCore.GetCaptureCount();

			string gif = Directory.GetFiles(folder, "Captured*.gif").Single();
			Assert.Equal(new[] { own }, Directory.GetFiles(folder, "*.jpg"));
			using (var picture = SixLabors.ImageSharp.Image.Load<SixLabors.ImageSharp.PixelFormats.Rgb24>(gif)) {
				var all = Enumerable.Range(0, picture.Frames.Count).Select(i => picture.Frames[i]).ToList();
				Assert.Equal(frames, all.Count);
				// A repeat count of 0 makes the GIF loop forever.
				Assert.Equal(0, picture.Metadata.GetGifMetadata().RepeatCount);
				// Delays are in hundredths of a second: 10 is 100 ms, one frame at ten a second.
				Assert.All(all, frame => Assert.Equal(10, frame.Metadata.GetGifMetadata().FrameDelay));
				// Pixel (40, 30) is the middle of the 80 by 60 target window.
				int[] grey = all.Select(frame => (int)frame[40, 30].R).ToArray();
				for (int i = 1; i < grey.Length; i++)
					Assert.True(grey[i] >= grey[i - 1] - 8, "frame " + i + " is darker than the one before: " + string.Join(",", grey));
				// A rise of over 100 shows the frames span the brightening, oldest first.
				Assert.True(grey.Last() - grey.First() > 100);
			}
			Assert.True(Get<Button>("button1").Enabled);
			Assert.True(Get<Button>("button7").Enabled);
			MainForm opened = form.OwnedForms.OfType<MainForm>().Single();
			// The opened viewer is given the path of the new GIF.
			Assert.Equal(gif, Get<TextBox>(opened, "GifFileNameTextBox").Text);
		}
	}
}
