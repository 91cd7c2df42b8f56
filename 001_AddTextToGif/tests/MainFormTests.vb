Imports System.IO
Imports System.Reflection
Imports SixLabors.ImageSharp.MetadataExtensions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives MainForm as a user would, behind the licence check: MainForm_Load, which asks the
''' licence stand-in and is refused, is detached before the form is shown.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "AddTextToGif.Tests." & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' Runs once per test, because xUnit builds a new instance of the class for each Fact, so every
    ''' test starts with an empty folder of its own.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(folder)
    End Sub

    ''' <summary>
    ''' The forms are copied to a list before closing, because closing a form removes it from
    ''' Application.OpenForms while the loop is walking it; Pump then lets the close messages run
    ''' before the folder and its GIFs are deleted recursively.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            open.Close()
        Next
        Pump(100)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>A GIF of solid blue 160 x 100 frames, each shown for delayMs.</summary>
    Private Function MakeGif(frames As Integer, delayMs As Integer) As String
        ' The name is fixed, so a second MakeGif call in the same test would overwrite the first
        ' file.
        Dim file As String = Path.Combine(folder, "in.gif")
        Dim encoder As New Gif.Components.AnimatedGifEncoder
        encoder.Start(file)
        ' The delay is set once before any frame is added, so every frame gets the same delay;
        ' four frames of 500 ms start at 0, 500, 1000 and 1500 ms, which the save test depends on.
        encoder.SetDelay(delayMs)
        For i As Integer = 1 To frames
            Using frame As New Bitmap(160, 100)
                Graphics.FromImage(frame).Clear(Color.Blue)
                encoder.AddFrame(frame)
            End Using
        Next
        encoder.Finish()
        Return file
    End Function

    ''' <summary>
    ''' Keeps the message loop running for about the given time, so WinForms timers, dialog watchers
    ''' and preview refreshes can fire while the test thread waits; the 10 ms sleep keeps the loop
    ''' from spinning.
    ''' </summary>
    Private Shared Sub Pump(milliseconds As Integer)
        Dim watch = Stopwatch.StartNew()
        While watch.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Once a modal dialog of the kind opens, a timer hands it to answer.</summary>
    Private Shared Sub WhenDialog(kind As String, answer As Action(Of Form))
        ' A WinForms timer ticks on the UI thread, so it still fires inside the message loop of a
        ' modal dialog that a PerformClick has opened and is blocked on; it polls every 100 ms
        ' until a matching dialog appears.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Matching on the runtime type name, Modal and Visible means a
                                   ' dialog that is created but not yet shown is not handed over
                                   ' too early.
                                   Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(open) open.Modal AndAlso open.Visible AndAlso open.GetType().Name = kind)
                                   If dialog Is Nothing Then Return
                                   ' Stopping before answer runs keeps a later tick from handing
                                   ' the same dialog over a second time while answer is still
                                   ' working.
                                   timer.Stop()
                                   answer(dialog)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Types the path into the open or save dialog and confirms it; Nothing cancels.</summary>
    Private Shared Sub AnswerFileDialog(file As String)
        ' Must be called before the click that opens the dialog, because that click only returns
        ' once the dialog closes; the controls are found by type and button text rather than by
        ' name.
        WhenDialog("DialogForm", Sub(dialog)
                                     Dim controls = dialog.Controls.Cast(Of Control)()
                                     If file Is Nothing Then
                                         controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick()
                                         Return
                                     End If
                                     ' The exact type test skips ComboBox subclasses, and only the
                                     ' DropDown style is editable, which singles out the file name
                                     ' box among the dialog's combo boxes.
                                     controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                     controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                                 End Sub)
    End Sub

    Private Shared Function NewMainForm() As MainForm
        Dim form As New MainForm
        ' RemoveHandler removes a handler only when both its target and its method match, so a
        ' delegate is rebuilt from the private MainForm_Load bound to this form; without it, Show
        ' would raise Load and run the licence check.
        Dim load As MethodInfo = GetType(MainForm).GetMethod("MainForm_Load", BindingFlags.NonPublic Or BindingFlags.Instance)
        RemoveHandler form.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), form, load), EventHandler)
        form.Show()
        Return form
    End Function

    Private Shared Function OpenGif(file As String) As MainForm
        Dim form = NewMainForm()
        ' The answer is queued first because the browse click blocks in the modal open dialog.
        AnswerFileDialog(file)
        form.GifFileBrowseButton.PerformClick()
        Return form
    End Function

    Private Shared Function Preview() As PreviewForm
        ' SingleOrDefault throws if two undisposed PreviewForms are open, so each call also
        ' asserts there is at most one; a disposed form still listed is skipped.
        Return Application.OpenForms.OfType(Of PreviewForm)().SingleOrDefault(Function(open) Not open.IsDisposed)
    End Function

    Private Shared Sub Draw(form As MainForm, bitmap As Image, milliseconds As Integer)
        ' Calls the private PreviewGraphic with a bitmap and a time in milliseconds, so a test can
        ' render the captions at a chosen moment without playing the GIF.
        GetType(MainForm).GetMethod("PreviewGraphic", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {bitmap, milliseconds})
    End Sub

    ''' <summary>How many opaque pixels near the colour lie in rows fromY to toY, left of toX.</summary>
    Private Shared Function Count(bitmap As Image, color As Color, fromY As Integer, toY As Integer, Optional toX As Integer = 160) As Integer
        ' The cast fails unless the image is a Bitmap, which is why saved frames are copied into a
        ' new Bitmap first; fromY and toX are bounds on a 160-pixel-wide image, with toY and toX
        ' exclusive.
        Dim pixels As Bitmap = DirectCast(bitmap, Bitmap)
        Dim n As Integer = 0
        For y As Integer = fromY To toY - 1
            For x As Integer = 0 To toX - 1
                Dim p = pixels.GetPixel(x, y)
                ' A pixel counts only if it is nearly opaque and each channel is within 59 of the
                ' target; red (255,0,0) matches (220,40,30) but not orange (255,128,0), whose
                ' green is 128 away, and the blue background or a blank bitmap's transparent
                ' pixels never match.
                If p.A > 200 AndAlso Math.Abs(CInt(p.R) - color.R) < 60 AndAlso Math.Abs(CInt(p.G) - color.G) < 60 AndAlso Math.Abs(CInt(p.B) - color.B) < 60 Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>How many rows hold an opaque pixel near the colour.</summary>
    Private Shared Function RowsWith(bitmap As Image, color As Color) As Integer
        ' Counts rows holding at least one matching pixel, which measures how tall a drawn caption
        ' is; this makes a full-width Count call for each row.
        Return Enumerable.Range(0, bitmap.Height).Count(Function(y) Count(bitmap, color, y, y + 1) > 0)
    End Function

    ''' <summary>A red caption at the top and a yellow one from y = 60.</summary>
    Private Shared Sub SetCaptions(form As MainForm)
        ' The tests then look for red in rows 0 to 39 and for yellow in rows 60 to 99, so each
        ' caption is told apart by its colour and band.
        form.TextBox1.Text = "TOP"
        form.ColorDialog1.Color = Color.Red
        form.TextBox2.Text = "BOTTOM"
        form.ColorDialog2.Color = Color.Yellow
        form.YTextBox2.Value = 60
    End Sub

    <Fact>
    Public Sub Browse_OpensTheGif_AndCancelChangesNothing()
        Dim file = MakeGif(2, 100)
        Dim form = OpenGif(file)

        Assert.Equal(file, form.GifFileNameTextBox.Text)
        Assert.True(form.Button4.Enabled)
        Assert.True(form.Button5.Enabled)
        ' The maxima are the last pixel positions of the 160 x 100 GIF: 160 - 1 = 159 and 100 - 1
        ' = 99.
        Assert.Equal(159D, form.XTextBox.Maximum)
        Assert.Equal(99D, form.YTextBox.Maximum)
        Assert.Equal(159D, form.XTextBox2.Maximum)
        Assert.Equal(99D, form.YTextBox2.Maximum)
        Assert.Equal(New Size(160, 100), Preview().PictureBox1.Size)

        ' A second browse that is cancelled must leave the path and the preview as they were.
        AnswerFileDialog(Nothing)
        form.GifFileBrowseButton.PerformClick()
        Assert.Equal(file, form.GifFileNameTextBox.Text)
        Assert.NotNull(Preview())
    End Sub

    <Fact>
    Public Sub Captions_AreDrawnWithTheirSettings_AndBlinkIndependently()
        ' No GIF is opened here: PreviewGraphic draws onto blank bitmaps, so any red or yellow
        ' pixel comes from a caption.
        Dim form = NewMainForm()
        SetCaptions(form)
        form.XTextBox.Value = 80
        form.FontDialog1.Font = New Font(FontFamily.GenericSansSerif, 10)
        form.FontDialog2.Font = New Font(FontFamily.GenericSansSerif, 20, FontStyle.Bold)
        form.chkTopTimerEnable.Checked = True

        ' A blinking caption is hidden for Off seconds, then shown for On seconds: at 1 s each,
        ' 0 ms and 1500 ms show the top caption, 500 ms and 1000 ms hide it.
        For Each time In {0, 500, 1000, 1500}
            Using bitmap As New Bitmap(160, 100)
                Draw(form, bitmap, time)
                Dim shown As Boolean = time = 0 OrElse time = 1500
                Assert.Equal(shown, Count(bitmap, Color.Red, 0, 40) > 0)
                Assert.True(Count(bitmap, Color.Yellow, 60, 100) > 0)
                If shown Then
                    ' From X = 80 on, and in a smaller font than the bottom caption.
                    Assert.Equal(0, Count(bitmap, Color.Red, 0, 40, 79))
                    ' With toX = 79 only columns 0 to 78 are searched, left of X = 80; fewer red
                    ' rows than yellow rows shows that the 10-point top font renders shorter than
                    ' the 20-point bold one.
                    Assert.True(RowsWith(bitmap, Color.Red) < RowsWith(bitmap, Color.Yellow))
                End If
            End Using
        Next

        form.chkTopTimerEnable.Checked = False
        form.chkBottomTimerEnable.Checked = True
        ' With the bottom caption blinking and Off set to 2 s, 1500 ms falls while it is hidden,
        ' and the top caption, no longer blinking, is drawn.
        form.udBottomOffInterval.Value = 2
        Using bitmap As New Bitmap(160, 100)
            Draw(form, bitmap, 1500)
            Assert.True(Count(bitmap, Color.Red, 0, 40) > 0)
            Assert.Equal(0, Count(bitmap, Color.Yellow, 60, 100))
        End Using
    End Sub

    <Fact>
    Public Sub LivePreview_FollowsTheCaptions_AndShowPreviewReopensIt()
        Dim form = OpenGif(MakeGif(2, 100))
        ' The wait lets the preview redraw PictureBox2; before any captions are set, it must hold
        ' no red.
        Pump(200)
        Assert.Equal(0, Count(Preview().PictureBox2.Image, Color.Red, 0, 100))

        SetCaptions(form)
        Pump(300)
        Assert.True(Count(Preview().PictureBox2.Image, Color.Red, 0, 40) > 0)

        Preview().Close()
        Pump(100)
        Assert.Null(Preview())
        ' After the preview is closed, Button2 must open a new one that again draws the captions.
        form.Button2.PerformClick()
        Pump(300)
        Assert.True(Count(Preview().PictureBox2.Image, Color.Yellow, 60, 100) > 0)
    End Sub

    <Fact>
    Public Sub Save_CaptionsEachFrameAtItsTime_AndShowsTheResult()
        Dim form = OpenGif(MakeGif(4, 500))
        SetCaptions(form)
        form.chkTopTimerEnable.Checked = True
        Dim saved As String = Path.Combine(folder, "out.gif")
        AnswerFileDialog(saved)
        form.Button5.PerformClick()

        Using gif = SixLabors.ImageSharp.Image.Load(saved)
            Assert.Equal(4, gif.Frames.Count)
            ' GIF delays are stored in hundredths of a second, so 500 ms is read back as 50; a
            ' repeat count of 0 means the animation loops without end.
            Assert.Equal(0, GetGifMetadata(gif.Metadata).RepeatCount)
            Assert.All(gif.Frames, Sub(frame) Assert.Equal(50, GetGifMetadata(frame.Metadata).FrameDelay))
        End Using
        ' Frames stand at 0, 500, 1000 and 1500 ms: the blinking top caption is on the first and
        ' the last, the bottom caption on all.
        Using picture = Image.FromFile(saved)
            ' System.Drawing exposes the GIF frames through its time dimension, and
            ' SelectActiveFrame switches which frame the new Bitmap copies.
            Dim dimension As New Imaging.FrameDimension(picture.FrameDimensionsList(0))
            For i As Integer = 0 To 3
                picture.SelectActiveFrame(dimension, i)
                Using frame As New Bitmap(picture)
                    Assert.Equal(i = 0 OrElse i = 3, Count(frame, Color.Red, 0, 40) > 0)
                    Assert.True(Count(frame, Color.Yellow, 60, 100) > 0)
                End Using
            Next
        End Using

        ' After a save, a progress form shows the output path and the picture, with its bar
        ' hidden, while the MainForm is disposed.
        Dim result = Application.OpenForms.OfType(Of progress)().Single()
        Assert.Equal(saved, result.TextBox1.Text)
        Assert.NotNull(result.PictureBox1.Image)
        Assert.True(result.PictureBox1.Visible)
        Assert.True(result.TableLayoutPanel1.Enabled)
        Assert.False(result.ProgressBar1.Visible)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub Save_WhenTheSourceIsGone_ShowsTheError()
        Dim file = MakeGif(2, 100)
        Dim form = OpenGif(file)
        ' Deleting the source after it was opened makes the save fail when it reads the frames.
        IO.File.Delete(file)
        Dim message As String = Nothing
        AnswerFileDialog(Path.Combine(folder, "out.gif"))
        ' Both answers are queued before the click: the save dialog comes first, then the message
        ' box, whose text is read from its private msgbox_text field before it is closed.
        WhenDialog("MessageBoxForm", Sub(dialog)
                                         message = CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
                                         dialog.Close()
                                     End Sub)
        form.Button5.PerformClick()

        Assert.StartsWith("Error occurred" & vbCrLf & "Details:", message)
        Assert.False(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub SetFileName_OpensTheGifWhenTheFormLoads()
        Dim file = MakeGif(2, 100)
        ' Load is not detached here, so Show runs both the file opening queued by SetFileName and
        ' the licence check, and the values are read after Show returns.
        Dim form As New MainForm
        form.SetFileName(file)
        form.Show()

        Assert.Equal(file, form.GifFileNameTextBox.Text)
        Assert.True(form.Button5.Enabled)
        Assert.Equal(99D, form.YTextBox.Maximum)
        Assert.Equal(New Size(160, 100), Preview().PictureBox1.Size)
        ' The licence stand-in refuses, so the form closes as it loads.
        Assert.True(form.IsDisposed)
    End Sub
End Class
