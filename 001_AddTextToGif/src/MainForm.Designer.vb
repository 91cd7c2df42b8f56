<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.GifFileBrowseButton = New System.Windows.Forms.Button
        Me.GifFileNameTextBox = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.udTopOffInterval = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.udTopOnInterval = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkTopTimerEnable = New System.Windows.Forms.CheckBox
        Me.Label_Font_Top = New System.Windows.Forms.Label
        Me.YTextBox = New System.Windows.Forms.NumericUpDown
        Me.XTextBox = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ChooseFontButton = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.ChooseColorButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.ColorBox = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btntopleft = New System.Windows.Forms.Button
        Me.btntopright = New System.Windows.Forms.Button
        Me.btntopdown = New System.Windows.Forms.Button
        Me.btntop = New System.Windows.Forms.Button
        Me.btntopup = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.udBottomOffInterval = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.udBottomOnInterval = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.chkBottomTimerEnable = New System.Windows.Forms.CheckBox
        Me.Label_Font_Bottom = New System.Windows.Forms.Label
        Me.YTextBox2 = New System.Windows.Forms.NumericUpDown
        Me.XTextBox2 = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.ChooseFontButton2 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.ChooseColorButton2 = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.ColorBox2 = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.FontDialog2 = New System.Windows.Forms.FontDialog
        Me.ColorDialog2 = New System.Windows.Forms.ColorDialog
        Me.Button2 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.udTopOffInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTopOnInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.udBottomOffInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udBottomOnInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YTextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XTextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GifFileBrowseButton
        '
        Me.GifFileBrowseButton.Location = New System.Drawing.Point(405, 19)
        Me.GifFileBrowseButton.Name = "GifFileBrowseButton"
        Me.GifFileBrowseButton.Size = New System.Drawing.Size(75, 23)
        Me.GifFileBrowseButton.TabIndex = 0
        Me.GifFileBrowseButton.Text = "Browse..."
        Me.GifFileBrowseButton.UseVisualStyleBackColor = True
        '
        'GifFileNameTextBox
        '
        Me.GifFileNameTextBox.Location = New System.Drawing.Point(70, 21)
        Me.GifFileNameTextBox.Name = "GifFileNameTextBox"
        Me.GifFileNameTextBox.ReadOnly = True
        Me.GifFileNameTextBox.Size = New System.Drawing.Size(318, 20)
        Me.GifFileNameTextBox.TabIndex = 1
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "GIF Files (*.gif)|*.gif||"
        Me.OpenFileDialog1.Title = "Open GIF file"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "GIF Files (*.gif)|*.gif||"
        Me.SaveFileDialog1.Title = "Save GIF file"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "File Name:"
        '
        'FontDialog1
        '
        Me.FontDialog1.Font = New System.Drawing.Font("Arial Black", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "X:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Label_Font_Top)
        Me.GroupBox1.Controls.Add(Me.YTextBox)
        Me.GroupBox1.Controls.Add(Me.XTextBox)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.ChooseFontButton)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ChooseColorButton)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ColorBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(225, 190)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Top Text"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.udTopOffInterval)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.udTopOnInterval)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.chkTopTimerEnable)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 141)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(213, 42)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Timer Settings"
        '
        'udTopOffInterval
        '
        Me.udTopOffInterval.Location = New System.Drawing.Point(172, 16)
        Me.udTopOffInterval.Name = "udTopOffInterval"
        Me.udTopOffInterval.Size = New System.Drawing.Size(35, 20)
        Me.udTopOffInterval.TabIndex = 4
        Me.udTopOffInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(145, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Off"
        '
        'udTopOnInterval
        '
        Me.udTopOnInterval.Location = New System.Drawing.Point(100, 16)
        Me.udTopOnInterval.Name = "udTopOnInterval"
        Me.udTopOnInterval.Size = New System.Drawing.Size(35, 20)
        Me.udTopOnInterval.TabIndex = 2
        Me.udTopOnInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(73, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "On"
        '
        'chkTopTimerEnable
        '
        Me.chkTopTimerEnable.AutoSize = True
        Me.chkTopTimerEnable.Location = New System.Drawing.Point(6, 19)
        Me.chkTopTimerEnable.Name = "chkTopTimerEnable"
        Me.chkTopTimerEnable.Size = New System.Drawing.Size(59, 17)
        Me.chkTopTimerEnable.TabIndex = 0
        Me.chkTopTimerEnable.Text = "Enable"
        Me.chkTopTimerEnable.UseVisualStyleBackColor = True
        '
        'Label_Font_Top
        '
        Me.Label_Font_Top.Location = New System.Drawing.Point(42, 118)
        Me.Label_Font_Top.MaximumSize = New System.Drawing.Size(105, 15)
        Me.Label_Font_Top.Name = "Label_Font_Top"
        Me.Label_Font_Top.Size = New System.Drawing.Size(105, 15)
        Me.Label_Font_Top.TabIndex = 18
        Me.Label_Font_Top.Text = "Microsoft Sans Serif"
        '
        'YTextBox
        '
        Me.YTextBox.Location = New System.Drawing.Point(148, 47)
        Me.YTextBox.Name = "YTextBox"
        Me.YTextBox.Size = New System.Drawing.Size(65, 20)
        Me.YTextBox.TabIndex = 17
        Me.YTextBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'XTextBox
        '
        Me.XTextBox.Location = New System.Drawing.Point(45, 48)
        Me.XTextBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.XTextBox.Name = "XTextBox"
        Me.XTextBox.Size = New System.Drawing.Size(65, 20)
        Me.XTextBox.TabIndex = 16
        Me.XTextBox.UseWaitCursor = True
        Me.XTextBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Text:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(45, 19)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(168, 18)
        Me.TextBox1.TabIndex = 14
        '
        'ChooseFontButton
        '
        Me.ChooseFontButton.Location = New System.Drawing.Point(148, 112)
        Me.ChooseFontButton.Name = "ChooseFontButton"
        Me.ChooseFontButton.Size = New System.Drawing.Size(65, 23)
        Me.ChooseFontButton.TabIndex = 12
        Me.ChooseFontButton.Text = "Choose..."
        Me.ChooseFontButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Font:"
        '
        'ChooseColorButton
        '
        Me.ChooseColorButton.Location = New System.Drawing.Point(148, 79)
        Me.ChooseColorButton.Name = "ChooseColorButton"
        Me.ChooseColorButton.Size = New System.Drawing.Size(65, 23)
        Me.ChooseColorButton.TabIndex = 9
        Me.ChooseColorButton.Text = "Choose..."
        Me.ChooseColorButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Color:"
        '
        'ColorBox
        '
        Me.ColorBox.BackColor = System.Drawing.Color.Black
        Me.ColorBox.Location = New System.Drawing.Point(45, 80)
        Me.ColorBox.Name = "ColorBox"
        Me.ColorBox.Size = New System.Drawing.Size(65, 23)
        Me.ColorBox.TabIndex = 7
        Me.ColorBox.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(125, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Y:"
        '
        'btntopleft
        '
        Me.btntopleft.Location = New System.Drawing.Point(10, 382)
        Me.btntopleft.Margin = New System.Windows.Forms.Padding(2)
        Me.btntopleft.Name = "btntopleft"
        Me.btntopleft.Size = New System.Drawing.Size(16, 17)
        Me.btntopleft.TabIndex = 22
        Me.btntopleft.Text = "^"
        Me.btntopleft.UseVisualStyleBackColor = True
        Me.btntopleft.Visible = False
        '
        'btntopright
        '
        Me.btntopright.Location = New System.Drawing.Point(42, 382)
        Me.btntopright.Margin = New System.Windows.Forms.Padding(2)
        Me.btntopright.Name = "btntopright"
        Me.btntopright.Size = New System.Drawing.Size(16, 17)
        Me.btntopright.TabIndex = 21
        Me.btntopright.Text = "^"
        Me.btntopright.UseVisualStyleBackColor = True
        Me.btntopright.Visible = False
        '
        'btntopdown
        '
        Me.btntopdown.Location = New System.Drawing.Point(26, 399)
        Me.btntopdown.Margin = New System.Windows.Forms.Padding(2)
        Me.btntopdown.Name = "btntopdown"
        Me.btntopdown.Size = New System.Drawing.Size(16, 17)
        Me.btntopdown.TabIndex = 20
        Me.btntopdown.Text = "^"
        Me.btntopdown.UseVisualStyleBackColor = True
        Me.btntopdown.Visible = False
        '
        'btntop
        '
        Me.btntop.Location = New System.Drawing.Point(26, 382)
        Me.btntop.Margin = New System.Windows.Forms.Padding(2)
        Me.btntop.Name = "btntop"
        Me.btntop.Size = New System.Drawing.Size(16, 17)
        Me.btntop.TabIndex = 19
        Me.btntop.Text = "^"
        Me.btntop.UseVisualStyleBackColor = True
        Me.btntop.Visible = False
        '
        'btntopup
        '
        Me.btntopup.Location = New System.Drawing.Point(26, 365)
        Me.btntopup.Margin = New System.Windows.Forms.Padding(2)
        Me.btntopup.Name = "btntopup"
        Me.btntopup.Size = New System.Drawing.Size(16, 17)
        Me.btntopup.TabIndex = 18
        Me.btntopup.Text = "^"
        Me.btntopup.UseVisualStyleBackColor = True
        Me.btntopup.Visible = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(-75, 53)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Preview"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(385, 244)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(95, 23)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "Save"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.Label_Font_Bottom)
        Me.GroupBox2.Controls.Add(Me.YTextBox2)
        Me.GroupBox2.Controls.Add(Me.XTextBox2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.ChooseFontButton2)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.ChooseColorButton2)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.ColorBox2)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Location = New System.Drawing.Point(255, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(225, 189)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bottom Text:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.udBottomOffInterval)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.udBottomOnInterval)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.chkBottomTimerEnable)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 140)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(213, 43)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Timer Settings"
        '
        'udBottomOffInterval
        '
        Me.udBottomOffInterval.Location = New System.Drawing.Point(168, 17)
        Me.udBottomOffInterval.Name = "udBottomOffInterval"
        Me.udBottomOffInterval.Size = New System.Drawing.Size(35, 20)
        Me.udBottomOffInterval.TabIndex = 4
        Me.udBottomOffInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(141, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Off"
        '
        'udBottomOnInterval
        '
        Me.udBottomOnInterval.Location = New System.Drawing.Point(96, 17)
        Me.udBottomOnInterval.Name = "udBottomOnInterval"
        Me.udBottomOnInterval.Size = New System.Drawing.Size(35, 20)
        Me.udBottomOnInterval.TabIndex = 2
        Me.udBottomOnInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(69, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "On"
        '
        'chkBottomTimerEnable
        '
        Me.chkBottomTimerEnable.AutoSize = True
        Me.chkBottomTimerEnable.Location = New System.Drawing.Point(6, 19)
        Me.chkBottomTimerEnable.Name = "chkBottomTimerEnable"
        Me.chkBottomTimerEnable.Size = New System.Drawing.Size(59, 17)
        Me.chkBottomTimerEnable.TabIndex = 0
        Me.chkBottomTimerEnable.Text = "Enable"
        Me.chkBottomTimerEnable.UseVisualStyleBackColor = True
        '
        'Label_Font_Bottom
        '
        Me.Label_Font_Bottom.Location = New System.Drawing.Point(54, 117)
        Me.Label_Font_Bottom.MaximumSize = New System.Drawing.Size(105, 15)
        Me.Label_Font_Bottom.Name = "Label_Font_Bottom"
        Me.Label_Font_Bottom.Size = New System.Drawing.Size(105, 15)
        Me.Label_Font_Bottom.TabIndex = 19
        Me.Label_Font_Bottom.Text = "Microsoft Sans Serif"
        '
        'YTextBox2
        '
        Me.YTextBox2.Location = New System.Drawing.Point(158, 47)
        Me.YTextBox2.Name = "YTextBox2"
        Me.YTextBox2.Size = New System.Drawing.Size(65, 20)
        Me.YTextBox2.TabIndex = 19
        Me.YTextBox2.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'XTextBox2
        '
        Me.XTextBox2.Location = New System.Drawing.Point(60, 47)
        Me.XTextBox2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.XTextBox2.Name = "XTextBox2"
        Me.XTextBox2.Size = New System.Drawing.Size(65, 20)
        Me.XTextBox2.TabIndex = 18
        Me.XTextBox2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Text:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(47, 20)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(166, 18)
        Me.TextBox2.TabIndex = 14
        '
        'ChooseFontButton2
        '
        Me.ChooseFontButton2.Location = New System.Drawing.Point(158, 112)
        Me.ChooseFontButton2.Name = "ChooseFontButton2"
        Me.ChooseFontButton2.Size = New System.Drawing.Size(65, 23)
        Me.ChooseFontButton2.TabIndex = 12
        Me.ChooseFontButton2.Text = "Choose..."
        Me.ChooseFontButton2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Font:"
        '
        'ChooseColorButton2
        '
        Me.ChooseColorButton2.Location = New System.Drawing.Point(158, 80)
        Me.ChooseColorButton2.Name = "ChooseColorButton2"
        Me.ChooseColorButton2.Size = New System.Drawing.Size(65, 23)
        Me.ChooseColorButton2.TabIndex = 9
        Me.ChooseColorButton2.Text = "Choose..."
        Me.ChooseColorButton2.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Color:"
        '
        'ColorBox2
        '
        Me.ColorBox2.BackColor = System.Drawing.Color.Black
        Me.ColorBox2.Location = New System.Drawing.Point(60, 79)
        Me.ColorBox2.Name = "ColorBox2"
        Me.ColorBox2.Size = New System.Drawing.Size(65, 23)
        Me.ColorBox2.TabIndex = 7
        Me.ColorBox2.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(137, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Y:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "X:"
        '
        'FontDialog2
        '
        Me.FontDialog2.Font = New System.Drawing.Font("Arial Black", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(285, 243)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(95, 23)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Show Preview"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 50
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 278)
        Me.Controls.Add(Me.btntopleft)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btntopright)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btntopdown)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.btntop)
        Me.Controls.Add(Me.btntopup)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GifFileNameTextBox)
        Me.Controls.Add(Me.GifFileBrowseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Text To GIF"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.udTopOffInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTopOnInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.YTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.udBottomOffInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udBottomOnInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.YTextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XTextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GifFileBrowseButton As System.Windows.Forms.Button
    Friend WithEvents GifFileNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChooseFontButton As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ChooseColorButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ColorBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ChooseFontButton2 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ChooseColorButton2 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ColorBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents FontDialog2 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog2 As System.Windows.Forms.ColorDialog
    Friend WithEvents YTextBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents XTextBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents YTextBox2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents XTextBox2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btntopleft As System.Windows.Forms.Button
    Friend WithEvents btntopright As System.Windows.Forms.Button
    Friend WithEvents btntopdown As System.Windows.Forms.Button
    Friend WithEvents btntop As System.Windows.Forms.Button
    Friend WithEvents btntopup As System.Windows.Forms.Button
    Friend WithEvents Label_Font_Top As System.Windows.Forms.Label
    Friend WithEvents Label_Font_Bottom As System.Windows.Forms.Label
    Private WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents udTopOffInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents udTopOnInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkTopTimerEnable As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents udBottomOffInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents udBottomOnInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkBottomTimerEnable As System.Windows.Forms.CheckBox

End Class
