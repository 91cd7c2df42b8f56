' Adds two text captions to a GIF and writes a captioned copy; each caption has its own position,
' font and colour, and can blink on and off. PreviewGraphic is the one drawing routine.
' Previewupdate calls it on every Timer1 tick with the time since the preview opened, and the
' export in Button5_Click calls it once per frame with that frame's playback time. bImage holds
' the loaded GIF and bGifFileName its path; both are set on browse or at load, and the export
' reloads bImage from that path. A GIF must be loaded before the preview or export can run, and
' Button4 and Button5 are enabled once one loads. After export, UpdateProgressImage shows the
' result in the progress window and closes this form.
Imports Gif.Components
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.IO

Public Class MainForm

    Private bCounter As Integer
    Private bImage As Image
    Private previewform As New PreviewForm
    Private bGifFileName As String = ""
    ''' <summary>
    ''' Environment.TickCount taken when the preview opens; Previewupdate subtracts it to get the
    ''' elapsed milliseconds that drive caption blinking.
    ''' </summary>
    Private bPreviewStartTicks As Int32 = 0
    Private preFirstTime As Boolean
    Private bLastTicks As Int32 = bPreviewStartTicks
    ''' <summary>
    ''' Path chosen in the save dialog, read back by UpdateProgressImage to show the finished GIF.
    ''' </summary>
    Public gblfile As String
    Public gblwidth As String
    Public gblheight As String

    ''' <summary>
    ''' The previous caption bitmap is disposed before it is replaced, so each tick does not leave
    ''' another GDI+ image alive. The new bitmap starts transparent and the size of the GIF, so it
    ''' holds only the captions.
    ''' </summary>
    Private Sub Previewupdate()
        If Not previewform.IsDisposed Then
            If previewform.PictureBox2.Image IsNot Nothing Then
                previewform.PictureBox2.Image.Dispose()
                previewform.PictureBox2.Image = Nothing
            End If
            'Preview picture2 grab current gif live
            If (bImage IsNot Nothing) Then
                Dim bm As New Bitmap(bImage.Width, bImage.Height)
                PreviewGraphic(bm, Environment.TickCount - bPreviewStartTicks)
                previewform.PictureBox2.Image = bm
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only one preview window may exist. The new window is sized so PictureBox1 fits the image
    ''' exactly: with a form 300 wide, a box 250 wide and an image 400 wide, the form becomes 300 -
    ''' 250 + 400 = 450.
    ''' </summary>
    Private Sub ShowPreview()
        'check if any preview window open
        If Application.OpenForms.OfType(Of PreviewForm).Any Then
            Return
        End If
        'close and dispose 
        If previewform IsNot Nothing Then
            If previewform.PictureBox1.Image IsNot Nothing Then previewform.PictureBox1.Image.Dispose()
            previewform.Close()
            previewform.Dispose()
        End If

        previewform = New PreviewForm()
        previewform.Owner = Me
        previewform.Width = previewform.Width - previewform.PictureBox1.Width + bImage.Width
        previewform.Height = previewform.Height - previewform.PictureBox1.Height + bImage.Height

        previewform.Show()
        ' Location is set after Show and places the preview 10 pixels below this form.
        previewform.Location = New Point(Me.Location.X, Me.Location.Y + Me.Height + 10)
        'picture 1 resource
        If bGifFileName IsNot "" And previewform.PictureBox1.Image Is Nothing Then
            previewform.PictureBox1.Image = Image.FromFile(bGifFileName)
            ' The blink clock restarts here, so captions begin their cycle when the animation is
            ' first shown.
            bPreviewStartTicks = Environment.TickCount
            Timer1.Start()
        End If
    End Sub

    Private Sub GifFileBrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GifFileBrowseButton.Click
        ' The old image is disposed before loading the new one, releasing the previous file.
        ' Coordinate maxima are width - 1 and height - 1, so a 320-pixel-wide GIF allows X from 0
        ' to 319.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            previewform.Close()
            GifFileNameTextBox.Text = OpenFileDialog1.FileName
            bGifFileName = OpenFileDialog1.FileName
            Try
                If bImage IsNot Nothing Then bImage.Dispose()
                bImage = Image.FromFile(bGifFileName)
                Button4.Enabled = True
                Button5.Enabled = True
                XTextBox.Maximum = bImage.Width - 1
                YTextBox.Maximum = bImage.Height - 1
                XTextBox2.Maximum = bImage.Width - 1
                YTextBox2.Maximum = bImage.Height - 1
                ShowPreview()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub ChooseColorButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChooseColorButton.Click
        ' ColorBox only displays the choice; PreviewGraphic reads ColorDialog1.Color directly.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColorBox.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim check As Int32 = 0
        Dim cFile As String = Path.Combine(Path.GetDirectoryName( _
        Application.ExecutablePath), "Dorrodex1.xml")

        ' Any result other than the expected value closes the form.
        check = IP2LibManaged.CallInstantPLUS(0, "YOUR_LICENSE_KEY", cFile)

        If 36947 <> check Then
            Me.Close()
        End If
        progress.Close()

        SplashScreen1.Hide()

        TextBox1.Text = Chr(0)
        TextBox2.Text = Chr(0)
        ' bGifFileName can only be non-empty here if SetFileName ran before the form loaded; the
        ' image is then opened exactly as a browse would open it.
        If bGifFileName <> "" Then
            GifFileNameTextBox.Text = bGifFileName
            bImage = Image.FromFile(bGifFileName)
            Button4.Enabled = True
            Button5.Enabled = True
            XTextBox.Maximum = bImage.Width - 1
            YTextBox.Maximum = bImage.Height - 1
            XTextBox2.Maximum = bImage.Width - 1
            YTextBox2.Maximum = bImage.Height - 1
            ShowPreview()
        End If

    End Sub

    ''' <summary>
    ''' Fills the clip area white and draws a fixed sample string in the top caption's font.
    ''' </summary>
    Private Sub TextBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        e.Graphics.FillRectangle(Brushes.White, e.ClipRectangle)
        e.Graphics.DrawString("Sample Text", FontDialog1.Font, Brushes.Black, 10.0F, 10.0F)

    End Sub

    Private Sub ChooseFontButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChooseFontButton.Click
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The label only shows the choice; drawing reads FontDialog1.Font itself.
            Label_Font_Top.Text = FontDialog1.Font.Name & "," & FontDialog1.Font.Size

        End If
    End Sub
    ''' <summary>
    ''' Handles both Button4 and Button2, and reopens the preview only when the earlier window has
    ''' been closed and disposed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click, Button2.Click
        If previewform.IsDisposed Then
            ShowPreview()
        End If

    End Sub

    ''' <summary>
    ''' Draws the enabled captions onto bitmap as they should appear millisec milliseconds into
    ''' playback. The top and bottom captions sit in separate Try blocks, so a bad coordinate such
    ''' as empty X text skips only that caption and the other still draws.
    ''' </summary>
    Private Sub PreviewGraphic(ByVal bitmap As Image, ByVal millisec As Int32)
        Dim nowTime, nowTime1 As Int32
        Dim captionShown As Boolean
        Try
            nowTime = millisec

            If chkTopTimerEnable.Checked = False Then
                captionShown = True
            End If

            ' Off and on periods are subtracted in turn until the time is used up, and the final
            ' flip picks the period the time falls in. With off = 2 s and on = 3 s: 1000 ms ends
            ' in the off period and is hidden, 2500 ms is shown, and exactly 2000 ms is still
            ' hidden. At 0 ms the loop never runs, so the caption is shown.
            If chkTopTimerEnable.Checked = True Then

                captionShown = False
                While nowTime > 0
                    If captionShown Then
                        nowTime -= udTopOnInterval.Value * 1000
                    Else
                        nowTime -= udTopOffInterval.Value * 1000
                    End If
                    captionShown = Not captionShown
                End While
                'now time is position of tick.
                captionShown = Not captionShown

            End If


            ' Both captions share captionShown. The bottom caption resets it before use, so its
            ' state never depends on the top caption.
            If captionShown Then


                Dim newX As Int32 = Convert.ToInt32(XTextBox.Text)
                Dim newY As Int32 = Convert.ToInt32(YTextBox.Text)

                Dim textColor As SolidBrush = New SolidBrush(ColorDialog1.Color)
                Dim g As Graphics = Graphics.FromImage(bitmap)

                Dim textShadow As SolidBrush = New SolidBrush(Color.FromArgb(128, Color.Black))
                Dim outline As Pen = New Pen(Color.FromArgb(255, Color.Black), 2)
                Dim f As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath(System.Drawing.Drawing2D.FillMode.Winding)

                Dim emSize As Single
                ' Font.Height is a line height in pixels, but AddString wants an em size, so it is
                ' scaled by em height over line spacing. A height of 24 with an em height of 2048
                ' and a line spacing of 2458 gives about 20.
                emSize = FontDialog1.Font.Height * FontDialog1.Font.FontFamily.GetEmHeight(FontDialog1.Font.Style) / FontDialog1.Font.FontFamily.GetLineSpacing(FontDialog1.Font.Style)

                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                ' The outline path is offset by -1,-1 while the fill is drawn at X,Y. The 2-pixel
                ' pen therefore frames the glyphs slightly up and left, over a half-transparent
                ' shadow 2 pixels down and right.
                f.AddString(TextBox1.Text, FontDialog1.Font.FontFamily, CType(FontDialog1.Font.Style, Integer), emSize, New System.Drawing.Point(newX - 1, newY - 1), StringFormat.GenericTypographic)

                ' The shadow is drawn first, so the outline and the coloured text both cover it.
                g.DrawString(TextBox1.Text, FontDialog1.Font, textShadow, newX + 2, newY + 2, StringFormat.GenericTypographic)

                g.DrawPath(outline, f)

                g.DrawString(TextBox1.Text, FontDialog1.Font, textColor, newX, newY, StringFormat.GenericTypographic)

                f.Dispose()
                outline.Dispose()
                textShadow.Dispose()
                g.Dispose()
                textColor.Dispose()
            End If

        Catch ex As Exception
        End Try
        'now timer 2
        Try
            nowTime1 = millisec
            If chkBottomTimerEnable.Checked = False Then
                captionShown = True
            End If

            ' Same blink calculation as the top caption, but with the bottom intervals, so the two
            ' captions can blink independently.
            If chkBottomTimerEnable.Checked = True Then

                captionShown = False
                While nowTime1 > 0
                    If captionShown Then
                        nowTime1 -= udBottomOnInterval.Value * 1000
                    Else
                        nowTime1 -= udBottomOffInterval.Value * 1000
                    End If
                    captionShown = Not captionShown
                End While
                'now time is position of tick.
                captionShown = Not captionShown
            End If

            If captionShown Then

                Dim newX As Int32 = Convert.ToInt32(XTextBox2.Text)
                Dim newY As Int32 = Convert.ToInt32(YTextBox2.Text)

                Dim textColor As SolidBrush = New SolidBrush(ColorDialog2.Color)
                Dim g As Graphics = Graphics.FromImage(bitmap)

                Dim textShadow As SolidBrush = New SolidBrush(Color.FromArgb(128, Color.Black))

                Dim outline As Pen = New Pen(Color.FromArgb(255, Color.Black), 2)
                Dim f As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath(System.Drawing.Drawing2D.FillMode.Winding)

                Dim emSize As Single
                emSize = FontDialog2.Font.Height * FontDialog2.Font.FontFamily.GetEmHeight(FontDialog2.Font.Style) / FontDialog2.Font.FontFamily.GetLineSpacing(FontDialog2.Font.Style)

                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                ' The bottom caption uses the same shadow, outline and fill layering with
                ' FontDialog2 and ColorDialog2.
                f.AddString(TextBox2.Text, FontDialog2.Font.FontFamily, CType(FontDialog2.Font.Style, Integer), emSize, New System.Drawing.Point(newX - 1, newY - 1), StringFormat.GenericTypographic)

                g.DrawString(TextBox2.Text, FontDialog2.Font, textShadow, newX + 2, newY + 2, StringFormat.GenericTypographic)

                g.DrawPath(outline, f)

                g.DrawString(TextBox2.Text, FontDialog2.Font, textColor, newX, newY, StringFormat.GenericTypographic)

                f.Dispose()
                outline.Dispose()
                textShadow.Dispose()
                g.Dispose()
                textColor.Dispose()
            End If


        Catch ex As Exception
        End Try
    End Sub


    Public Sub GlobalModuleValue()

    End Sub
    ''' <summary>
    ''' The preview is closed and Timer1 stopped, so Previewupdate does not run while frames are
    ''' encoded.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        GlobalModuleValue()
        previewform.Close()
        Timer1.Stop()

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            gblfile = SaveFileDialog1.FileName

            Try
                Dim nDelayMilliSeconds As Integer = 50
                Dim e1 As New Gif.Components.AnimatedGifEncoder
                e1.Start(SaveFileDialog1.FileName)

                ' Reloaded so captions are drawn onto a fresh copy of each frame rather than onto
                ' the previously loaded image, which is released first.
                bImage.Dispose()
                bImage = Image.FromFile(bGifFileName)
                progress.Show()
                progress.TopMost = True
                progress.Location = New Point(Me.Location.X + Me.Width + 10, Me.Location.Y)
                progress.PictureBox1.Visible = False
                ' DoEvents lets the progress window paint before the frame loop starts.
                Application.DoEvents()

                Dim objDimension As New FrameDimension(bImage.FrameDimensionsList(0))
                Dim intNumPages As Integer

                ' Property 0x5100 is the GIF frame delay, stored in hundredths of a second as
                ' little-endian values. Only the first frame's entry is read and then applied to
                ' every frame: bytes 10 and 0 give (10 + 0 × 256) × 10 = 100 ms.
                Dim frameDelayPropertyItem As PropertyItem = bImage.GetPropertyItem(&H5100)
                nDelayMilliSeconds = (frameDelayPropertyItem.Value(0) + (frameDelayPropertyItem.Value(1) * 256)) * 10
                e1.SetDelay(nDelayMilliSeconds)
                ' A repeat count of 0 asks this encoder for an endlessly looping GIF.
                e1.SetRepeat(0)

                intNumPages = bImage.GetFrameCount(objDimension)

                ' The bar's maximum equals the frame count, so one Increment per captioned frame
                ' fills it.
                progress.ProgressBar1.Maximum = intNumPages
                For i As Integer = 0 To intNumPages - 1
                    Application.DoEvents()

                    ' SelectActiveFrame returns 0 under .NET and the frame's index under Mono, and
                    ' throws when it fails. The bar is forced to full afterwards.
                    If bImage.SelectActiveFrame(objDimension, i) >= 0 Then

                        ' Frame i is captioned at i × delay, so blinking follows playback time.
                        ' Frame 5 at 100 ms is drawn at 500 ms.
                        ' A 32-bit copy is captioned, as GDI+ cannot draw on the indexed frames of a GIF.
                        Dim frame As New Bitmap(bImage)
                        PreviewGraphic(frame, i * nDelayMilliSeconds)
                        e1.AddFrame(frame)
                        progress.ProgressBar1.Increment(1)

                    End If

                Next
                e1.Finish()

                ' Sets the bar to full in case some frames did not increment it.
                progress.ProgressBar1.Value = progress.ProgressBar1.Maximum


                UpdateProgressImage()

            Catch ex As Exception
                MessageBox.Show("Error occurred" + vbCrLf + "Details:" + ex.Message)
            End Try


        End If
    End Sub

    ''' <summary>
    ''' Shows the saved GIF and grows the progress window to fit it. The window is the image size
    ''' plus a 16-pixel margin on each side, plus 90 extra pixels in height, and is never narrower
    ''' than before. It is then shifted left by however much it grew, keeping its right edge fixed:
    ''' a 300-wide window and a 500-wide image give 532, moved 232 pixels left.
    ''' </summary>
    Private Sub UpdateProgressImage()

        progress.TextBox1.Text = gblfile

        progress.PictureBox1.Image = Image.FromFile(gblfile)

        progress.PictureBox1.Visible = True


        gblheight = bImage.Height
        gblwidth = bImage.Width

        progress.PictureBox1.Width = gblwidth
        progress.PictureBox1.Height = gblheight
        Dim minwidth As Int32 = progress.Width
        progress.Height = gblheight + 90 + 16 + 16
        progress.Width = gblwidth + 16 + 16
        If progress.Width < minwidth Then
            progress.Width = minwidth
        End If
        progress.Location = New Point(progress.Location.X - progress.Width + minwidth, progress.Location.Y)

        progress.TableLayoutPanel1.Enabled = True
        progress.ProgressBar1.Visible = False
        previewform.Close()

        ' Closing this form after export ends the editing session; the progress window stays as
        ' the result view.
        Me.Close()

    End Sub


    Private Sub ChooseColorButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChooseColorButton2.Click

        If ColorDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColorBox2.BackColor = ColorDialog2.Color
        End If

    End Sub


    Private Sub ChooseFontButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChooseFontButton2.Click
        If FontDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Label_Font_Bottom.Text = FontDialog2.Font.Name & "," & FontDialog2.Font.Size

        End If
    End Sub


    ''' <summary>
    ''' Closes the preview and puts a fixed path into the file box. bGifFileName and bImage stay
    ''' unchanged, so no image is reloaded.
    ''' </summary>
    Private Sub UpdateCZ(ByVal sender As System.Object, ByVal e As System.EventArgs)
        previewform.Close()

        GifFileNameTextBox.Text = "C:\Users\Dortatec\Downloads\AddTextToGif-Src-002\AddTextToGif\Resources\kelfyk_tvthutd.gif"

    End Sub


    Private Sub UpdateZC(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Must be called before the form loads for MainForm_Load to open the file automatically.
    ''' </summary>
    Public Sub SetFileName(ByVal filename As String)

        bGifFileName = filename

    End Sub

    ''' <summary>
    ''' Keeps the preview docked below this form when it moves, here with a 30-pixel gap.
    ''' </summary>
    Private Sub MainForm_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

        If previewform IsNot Nothing Then
            previewform.Location = New Point(Me.Location.X, Me.Location.Y + Me.Height + 30)
        End If

    End Sub

    ''' <summary>
    ''' Redraws the caption layer once when the group box is entered.
    ''' </summary>
    Private Sub groupbox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Previewupdate()

    End Sub

    ''' <summary>
    ''' Each tick redraws the caption layer for the current elapsed time, which is what makes
    ''' blinking visible in the preview.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Previewupdate()

    End Sub

    Private Sub udBottomOnInterval_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udBottomOnInterval.ValueChanged

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    ''' <summary>
    ''' No action on change; PreviewGraphic reads the checkbox state each time it draws.
    ''' </summary>
    Private Sub chkTopTimerEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTopTimerEnable.CheckedChanged

    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click

    End Sub

    Private Sub textbox1_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' No action on change; the interval is read at each redraw, so the next tick picks it up.
    ''' </summary>
    Private Sub udBottomOffInterval_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udBottomOffInterval.ValueChanged

    End Sub

    Private Sub ColorBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorBox.Click

    End Sub

    ''' <summary>
    ''' Empty; the bottom blink checkbox is also read only during drawing.
    ''' </summary>
    Private Sub chkBottomTimerEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBottomTimerEnable.CheckedChanged

    End Sub

End Class
