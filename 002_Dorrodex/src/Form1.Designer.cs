using System.Drawing;
namespace Dorrodex
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class Form1 : global::System.Windows.Forms.Form
	{
		//Form overrides dispose to clean up the component list.
		[global::System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try {
				if (disposing && components != null) {
					components.Dispose();
				}
			} finally {
				base.Dispose(disposing);
			}
		}

		//Required by the Windows Form Designer

		private global::System.ComponentModel.IContainer components;
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[global::System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new global::System.ComponentModel.Container();
			global::System.ComponentModel.ComponentResourceManager resources = new global::System.ComponentModel.ComponentResourceManager(typeof(Form1));
			this.button7 = new global::System.Windows.Forms.Button();
			this.numericUpDown1 = new global::System.Windows.Forms.NumericUpDown();
			this.label6 = new global::System.Windows.Forms.Label();
			this.progressBar1 = new global::System.Windows.Forms.ProgressBar();
			this.label5 = new global::System.Windows.Forms.Label();
			this.label4 = new global::System.Windows.Forms.Label();
			this.button6 = new global::System.Windows.Forms.Button();
			this.button5 = new global::System.Windows.Forms.Button();
			this.textBox1 = new global::System.Windows.Forms.TextBox();
			this.label3 = new global::System.Windows.Forms.Label();
			this.DecompProgressBar = new global::System.Windows.Forms.ProgressBar();
			this.button2 = new global::System.Windows.Forms.Button();
			this.button1 = new global::System.Windows.Forms.Button();
			this.Timer1 = new global::System.Windows.Forms.Timer(this.components);
			this.Timer2 = new global::System.Windows.Forms.Timer(this.components);
			this.FolderBrowserDialog1 = new global::System.Windows.Forms.FolderBrowserDialog();
			this.EncodeProgressBar = new global::System.Windows.Forms.ProgressBar();
			this.button4 = new global::System.Windows.Forms.Button();
			this.button3 = new global::System.Windows.Forms.Button();
			this.label2 = new global::System.Windows.Forms.Label();
			this.label1 = new global::System.Windows.Forms.Label();
			this.GroupBox1 = new global::System.Windows.Forms.GroupBox();
			this.Label8 = new global::System.Windows.Forms.Label();
			this.Label7 = new global::System.Windows.Forms.Label();
			this.GroupBox2 = new global::System.Windows.Forms.GroupBox();
			(this.numericUpDown1 as global::System.ComponentModel.ISupportInitialize).BeginInit();
			this.GroupBox1.SuspendLayout();
			this.GroupBox2.SuspendLayout();
			this.SuspendLayout();
			//
			//button7
			//
			this.button7.Enabled = false;
			this.button7.Location = new global::System.Drawing.Point(6, 77);
			this.button7.Name = "button7";
			this.button7.Size = new global::System.Drawing.Size(83, 23);
			this.button7.TabIndex = 30;
			this.button7.Text = "Open Folder";
			this.button7.UseVisualStyleBackColor = true;
			//
			//numericUpDown1
			//
			this.numericUpDown1.Location = new global::System.Drawing.Point(105, 67);
			this.numericUpDown1.Minimum = new decimal(new int[] {
				10,
				0,
				0,
				0
			});
			this.numericUpDown1.Name = "numericUpDown1";
			this.numericUpDown1.Size = new global::System.Drawing.Size(66, 20);
			this.numericUpDown1.TabIndex = 29;
			this.numericUpDown1.Value = new decimal(new int[] {
				25,
				0,
				0,
				0
			});
			//
			//label6
			//
			this.label6.AutoSize = true;
			this.label6.Location = new global::System.Drawing.Point(188, 72);
			this.label6.Name = "label6";
			this.label6.Size = new global::System.Drawing.Size(102, 13);
			this.label6.TabIndex = 28;
			this.label6.Text = "Frames per seconds";
			//
			//progressBar1
			//
			this.progressBar1.Dock = global::System.Windows.Forms.DockStyle.Bottom;
			this.progressBar1.Location = new global::System.Drawing.Point(0, 118);
			this.progressBar1.Name = "progressBar1";
			this.progressBar1.Size = new global::System.Drawing.Size(547, 23);
			this.progressBar1.TabIndex = 27;
			this.progressBar1.Visible = false;
			//
			//label5
			//
			this.label5.AutoSize = true;
			this.label5.Location = new global::System.Drawing.Point(98, 49);
			this.label5.Name = "label5";
			this.label5.Size = new global::System.Drawing.Size(213, 13);
			this.label5.TabIndex = 26;
			this.label5.Text = "Selected Area X:0 , Y:0 , Width:0 , Height:0";
			//
			//label4
			//
			this.label4.BackColor = global::System.Drawing.Color.Transparent;
			this.label4.Location = new global::System.Drawing.Point(-3, 85);
			this.label4.Name = "label4";
			this.label4.Size = new global::System.Drawing.Size(450, 18);
			this.label4.TabIndex = 25;
			//
			//button6
			//
			this.button6.Location = new global::System.Drawing.Point(367, 52);
			this.button6.Name = "button6";
			this.button6.Size = new global::System.Drawing.Size(75, 23);
			this.button6.TabIndex = 24;
			this.button6.Text = "Select Area";
			this.button6.UseVisualStyleBackColor = true;
			//
			//button5
			//
			this.button5.Location = new global::System.Drawing.Point(366, 21);
			this.button5.Name = "button5";
			this.button5.Size = new global::System.Drawing.Size(75, 23);
			this.button5.TabIndex = 23;
			this.button5.Text = "Browse";
			this.button5.UseVisualStyleBackColor = true;
			//
			//textBox1
			//
			this.textBox1.Location = new global::System.Drawing.Point(94, 25);
			this.textBox1.Name = "textBox1";
			this.textBox1.ReadOnly = true;
			this.textBox1.Size = new global::System.Drawing.Size(266, 20);
			this.textBox1.TabIndex = 22;
			this.textBox1.Text = "c:\\Program Files (x86)\\ScreenCapturePro\\";
			//
			//label3
			//
			this.label3.AutoSize = true;
			this.label3.Location = new global::System.Drawing.Point(7, 29);
			this.label3.Name = "label3";
			this.label3.Size = new global::System.Drawing.Size(87, 13);
			this.label3.TabIndex = 21;
			this.label3.Text = "Output Directory:";
			//
			//DecompProgressBar
			//
			this.DecompProgressBar.Location = new global::System.Drawing.Point(0, 115);
			this.DecompProgressBar.Name = "DecompProgressBar";
			this.DecompProgressBar.Size = new global::System.Drawing.Size(547, 23);
			this.DecompProgressBar.TabIndex = 20;
			//
			//button2
			//
			this.button2.Enabled = false;
			this.button2.Location = new global::System.Drawing.Point(6, 48);
			this.button2.Name = "button2";
			this.button2.Size = new global::System.Drawing.Size(83, 23);
			this.button2.TabIndex = 19;
			this.button2.Text = "Stop";
			this.button2.UseVisualStyleBackColor = true;
			//
			//button1
			//
			this.button1.Location = new global::System.Drawing.Point(6, 19);
			this.button1.Name = "button1";
			this.button1.Size = new global::System.Drawing.Size(83, 23);
			this.button1.TabIndex = 18;
			this.button1.Text = "Start";
			this.button1.UseVisualStyleBackColor = true;
			//
			//EncodeProgressBar
			//
			this.EncodeProgressBar.Location = new global::System.Drawing.Point(291, 322);
			this.EncodeProgressBar.Name = "EncodeProgressBar";
			this.EncodeProgressBar.Size = new global::System.Drawing.Size(189, 23);
			this.EncodeProgressBar.TabIndex = 35;
			//
			//button4
			//
			this.button4.Location = new global::System.Drawing.Point(55, 322);
			this.button4.Name = "button4";
			this.button4.Size = new global::System.Drawing.Size(75, 23);
			this.button4.TabIndex = 34;
			this.button4.Text = "Encode";
			this.button4.UseVisualStyleBackColor = true;
			//
			//button3
			//
			this.button3.Location = new global::System.Drawing.Point(159, 322);
			this.button3.Name = "button3";
			this.button3.Size = new global::System.Drawing.Size(75, 23);
			this.button3.TabIndex = 33;
			this.button3.Text = "Decomp";
			this.button3.UseVisualStyleBackColor = true;
			//
			//label2
			//
			this.label2.AutoSize = true;
			this.label2.Location = new global::System.Drawing.Point(784, 382);
			this.label2.Name = "label2";
			this.label2.Size = new global::System.Drawing.Size(42, 13);
			this.label2.TabIndex = 32;
			this.label2.Text = "FPS: -1";
			//
			//label1
			//
			this.label1.AutoSize = true;
			this.label1.Location = new global::System.Drawing.Point(764, 369);
			this.label1.Name = "label1";
			this.label1.Size = new global::System.Drawing.Size(79, 13);
			this.label1.TabIndex = 31;
			this.label1.Text = "Frame Count: 0";
			//
			//GroupBox1
			//
			this.GroupBox1.Controls.Add(this.label4);
			this.GroupBox1.Controls.Add(this.Label8);
			this.GroupBox1.Controls.Add(this.Label7);
			this.GroupBox1.Controls.Add(this.label5);
			this.GroupBox1.Controls.Add(this.button6);
			this.GroupBox1.Controls.Add(this.textBox1);
			this.GroupBox1.Controls.Add(this.label3);
			this.GroupBox1.Controls.Add(this.button5);
			this.GroupBox1.Controls.Add(this.numericUpDown1);
			this.GroupBox1.Controls.Add(this.label6);
			this.GroupBox1.Location = new global::System.Drawing.Point(0, 9);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new global::System.Drawing.Size(447, 111);
			this.GroupBox1.TabIndex = 36;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = "Settings";
			//
			//Label8
			//
			this.Label8.AutoSize = true;
			this.Label8.Location = new global::System.Drawing.Point(11, 70);
			this.Label8.Name = "Label8";
			this.Label8.Size = new global::System.Drawing.Size(72, 13);
			this.Label8.TabIndex = 30;
			this.Label8.Text = "FrameSetting:";
			//
			//Label7
			//
			this.Label7.AutoSize = true;
			this.Label7.Location = new global::System.Drawing.Point(7, 50);
			this.Label7.Name = "Label7";
			this.Label7.Size = new global::System.Drawing.Size(68, 13);
			this.Label7.TabIndex = 27;
			this.Label7.Text = "Area Setting:";
			//
			//GroupBox2
			//
			this.GroupBox2.Controls.Add(this.button1);
			this.GroupBox2.Controls.Add(this.button2);
			this.GroupBox2.Controls.Add(this.button7);
			this.GroupBox2.Location = new global::System.Drawing.Point(447, 0);
			this.GroupBox2.Name = "GroupBox2";
			this.GroupBox2.Size = new global::System.Drawing.Size(100, 109);
			this.GroupBox2.TabIndex = 31;
			this.GroupBox2.TabStop = false;
			this.GroupBox2.Text = "Recording";
			//
			//Form1
			//
			this.AutoScaleDimensions = new global::System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new global::System.Drawing.Size(547, 141);
			this.Controls.Add(this.GroupBox2);
			this.Controls.Add(this.GroupBox1);
			this.Controls.Add(this.EncodeProgressBar);
			this.Controls.Add(this.button4);
			this.Controls.Add(this.button3);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.progressBar1);
			this.Controls.Add(this.DecompProgressBar);
			this.FormBorderStyle = global::System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = (global::System.Drawing.Icon)resources.GetObject("$this.Icon");
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "Form1";
			this.StartPosition = global::System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Capture GIF";
			(this.numericUpDown1 as global::System.ComponentModel.ISupportInitialize).EndInit();
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			this.GroupBox2.ResumeLayout(false);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		private global::System.Windows.Forms.Button _button7;

		private global::System.Windows.Forms.Button button7 {
			get { return _button7; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				global::System.EventHandler value_ = new global::System.EventHandler(button7_Click);
				if (_button7 != null) {
					_button7.Click -= value_;
				}
				_button7 = value;
				if (_button7 != null) {
					_button7.Click += value_;
				}
			}
		}
		private global::System.Windows.Forms.NumericUpDown _numericUpDown1;

		private global::System.Windows.Forms.NumericUpDown numericUpDown1 {
			get { return _numericUpDown1; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _numericUpDown1 = value; }
		}
		private global::System.Windows.Forms.Label _label6;

		private global::System.Windows.Forms.Label label6 {
			get { return _label6; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _label6 = value; }
		}
		private global::System.Windows.Forms.ProgressBar _progressBar1;

		private global::System.Windows.Forms.ProgressBar progressBar1 {
			get { return _progressBar1; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				global::System.EventHandler value_ = new global::System.EventHandler(progressBar1_Click);
				if (_progressBar1 != null) {
					_progressBar1.Click -= value_;
				}
				_progressBar1 = value;
				if (_progressBar1 != null) {
					_progressBar1.Click += value_;
				}
			}
		}
		private global::System.Windows.Forms.Label _label5;

		private global::System.Windows.Forms.Label label5 {
			get { return _label5; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _label5 = value; }
		}
		private global::System.Windows.Forms.Label _label4;

		private global::System.Windows.Forms.Label label4 {
			get { return _label4; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				global::System.EventHandler value_ = new global::System.EventHandler(label4_Click);
				if (_label4 != null) {
					_label4.Click -= value_;
				}
				_label4 = value;
				if (_label4 != null) {
					_label4.Click += value_;
				}
			}
		}
		private global::System.Windows.Forms.Button _button6;

		private global::System.Windows.Forms.Button button6 {
			get { return _button6; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				global::System.EventHandler value_ = new global::System.EventHandler(button6_Click);
				if (_button6 != null) {
					_button6.Click -= value_;
				}
				_button6 = value;
				if (_button6 != null) {
					_button6.Click += value_;
				}
			}
		}
		private global::System.Windows.Forms.Button _button5;

		private global::System.Windows.Forms.Button button5 {
			get { return _button5; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				global::System.EventHandler value_ = new global::System.EventHandler(button5_Click);
				if (_button5 != null) {
					_button5.Click -= value_;
				}
				_button5 = value;
				if (_button5 != null) {
					_button5.Click += value_;
				}
			}
		}
		private global::System.Windows.Forms.TextBox _textBox1;

		private global::System.Windows.Forms.TextBox textBox1 {
			get { return _textBox1; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _textBox1 = value; }
		}
		private global::System.Windows.Forms.Label _label3;

		private global::System.Windows.Forms.Label label3 {
			get { return _label3; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _label3 = value; }
		}
		private global::System.Windows.Forms.ProgressBar _DecompProgressBar;

		private global::System.Windows.Forms.ProgressBar DecompProgressBar {
			get { return _DecompProgressBar; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _DecompProgressBar = value; }
		}
		private global::System.Windows.Forms.Button _button2;

		private global::System.Windows.Forms.Button button2 {
			get { return _button2; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				global::System.EventHandler value_ = new global::System.EventHandler(button2_Click);
				if (_button2 != null) {
					_button2.Click -= value_;
				}
				_button2 = value;
				if (_button2 != null) {
					_button2.Click += value_;
				}
			}
		}
		private global::System.Windows.Forms.Button _button1;

		private global::System.Windows.Forms.Button button1 {
			get { return _button1; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				global::System.EventHandler value_ = new global::System.EventHandler(button1_Click);
				if (_button1 != null) {
					_button1.Click -= value_;
				}
				_button1 = value;
				if (_button1 != null) {
					_button1.Click += value_;
				}
			}
		}
		private global::System.Windows.Forms.Timer _Timer1;

		internal virtual global::System.Windows.Forms.Timer Timer1 {
			get { return _Timer1; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				global::System.EventHandler value_ = new global::System.EventHandler(Timer1_Tick);
				if (_Timer1 != null) {
					_Timer1.Tick -= value_;
				}
				_Timer1 = value;
				if (_Timer1 != null) {
					_Timer1.Tick += value_;
				}
			}
		}
		private global::System.Windows.Forms.Timer _Timer2;

		internal virtual global::System.Windows.Forms.Timer Timer2 {
			get { return _Timer2; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Timer2 = value; }
		}
		private global::System.Windows.Forms.FolderBrowserDialog _FolderBrowserDialog1;

		internal virtual global::System.Windows.Forms.FolderBrowserDialog FolderBrowserDialog1 {
			get { return _FolderBrowserDialog1; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _FolderBrowserDialog1 = value; }
		}
		private global::System.Windows.Forms.ProgressBar _EncodeProgressBar;

		private global::System.Windows.Forms.ProgressBar EncodeProgressBar {
			get { return _EncodeProgressBar; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _EncodeProgressBar = value; }
		}
		private global::System.Windows.Forms.Button _button4;

		private global::System.Windows.Forms.Button button4 {
			get { return _button4; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				global::System.EventHandler value_ = new global::System.EventHandler(button4_Click);
				if (_button4 != null) {
					_button4.Click -= value_;
				}
				_button4 = value;
				if (_button4 != null) {
					_button4.Click += value_;
				}
			}
		}
		private global::System.Windows.Forms.Button _button3;

		private global::System.Windows.Forms.Button button3 {
			get { return _button3; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				global::System.EventHandler value_ = new global::System.EventHandler(button3_Click);
				if (_button3 != null) {
					_button3.Click -= value_;
				}
				_button3 = value;
				if (_button3 != null) {
					_button3.Click += value_;
				}
			}
		}
		private global::System.Windows.Forms.Label _label2;

		private global::System.Windows.Forms.Label label2 {
			get { return _label2; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _label2 = value; }
		}
		private global::System.Windows.Forms.Label _label1;

		private global::System.Windows.Forms.Label label1 {
			get { return _label1; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _label1 = value; }
		}
		private global::System.Windows.Forms.GroupBox _GroupBox1;

		internal virtual global::System.Windows.Forms.GroupBox GroupBox1 {
			get { return _GroupBox1; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _GroupBox1 = value; }
		}
		private global::System.Windows.Forms.Label _Label8;

		private global::System.Windows.Forms.Label Label8 {
			get { return _Label8; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label8 = value; }
		}
		private global::System.Windows.Forms.Label _Label7;

		private global::System.Windows.Forms.Label Label7 {
			get { return _Label7; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label7 = value; }
		}
		private global::System.Windows.Forms.GroupBox _GroupBox2;

		internal virtual global::System.Windows.Forms.GroupBox GroupBox2 {
			get { return _GroupBox2; }
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _GroupBox2 = value; }
		}
	}
}
