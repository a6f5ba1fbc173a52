/*
 * Edits four library settings of Form1.i2c: communication logic, I2C bus frequency, I2C bus
 * timeout and raw bus mode. Form3_Load copies their current values into the radio buttons, text
 * boxes and check box. bkOK_Click validates and clamps the values, writes them back through
 * SetLibraryOption, closes the form, then calls ClickRefresh on the Form1 held in frm1. Cancel
 * closes without writing, and Default only resets controls, so nothing reaches the library until
 * OK.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace CSAdvancedSample
{
	public class Form3 : System.Windows.Forms.Form
	{
		#region  Windows Form Designer generated code 

		public Form3()
		{
			InitializeComponent();
		}

		private void Form3_Load(object sender, System.EventArgs e)
		{
			// get communication logic

			int Value = Form1.i2c.GetLibraryOption(OPT_COMMLOGIC);
			// A value outside 1 to 5 matches no case and leaves rb1 checked, as
			// InitializeComponent set it.
			switch (Value) {
				case COMMLOGIC_MODE1:
					rb1.Checked = true;
					break;
				case COMMLOGIC_MODE2:
					rb2.Checked = true;
					break;
				case COMMLOGIC_MODE3:
					rb3.Checked = true;
					break;
				case COMMLOGIC_MODE4:
					rb4.Checked = true;
					break;
				case COMMLOGIC_MODE5:
					rb5.Checked = true;
					break;
			}

			// get I2C bus frequency

			Value = Form1.i2c.GetLibraryOption(OPT_I2CFREQ);
			edFreq.Text = Value.ToString();

			// get I2C bus timeout

			Value = Form1.i2c.GetLibraryOption(OPT_I2CTIMEOUT);
			edTimeout.Text = Value.ToString();

			// get raw bus mode

			cbRaw.Checked = Form1.i2c.GetLibraryOption(OPT_RAWBUS) != 0;
		}

		private void bkOK_Click(object sender, System.EventArgs e)
		{
			// Nothing is set until both numbers read.
			int Freq, Timeout;
			// An entry like "20k" or an empty box fails TryParse. The message is shown and the
			// form stays open so the user can correct it.
			if (!int.TryParse(edFreq.Text, out Freq) || !int.TryParse(edTimeout.Text, out Timeout)) {
				MessageBox.Show("The I2C bus frequency and timeout must be whole numbers.");
				return;
			}

			// set communication logic

			int Value;
			if (rb1.Checked) {
				Value = COMMLOGIC_MODE1;
			} else if (rb2.Checked) {
				Value = COMMLOGIC_MODE2;
			} else if (rb3.Checked) {
				Value = COMMLOGIC_MODE3;
			} else if (rb4.Checked) {
				Value = COMMLOGIC_MODE4;
			} else if (rb5.Checked) {
				Value = COMMLOGIC_MODE5;
			} else {
				// Used when no radio button is checked, and matches the designer's default of rb1.
				Value = COMMLOGIC_MODE1;
			}
			Form1.i2c.SetLibraryOption(OPT_COMMLOGIC, Value);

			// set I2C bus frequency

			Value = Freq;
			// Frequency is clamped to 1000..100000: 500 becomes 1000, 250000 becomes 100000, and
			// 20000 passes unchanged.
			if (Value < 1000) {
				Value = 1000;
			}
			if (Value > 100000) {
				Value = 100000;
			}
			Form1.i2c.SetLibraryOption(OPT_I2CFREQ, Value);

			// set I2C bus timeout

			Value = Timeout;
			// Timeout is clamped to 1..10000, so 0 or a negative entry becomes 1 and 15000 becomes
			// 10000.
			if (Value < 1) {
				Value = 1;
			}
			if (Value > 10000) {
				Value = 10000;
			}
			Form1.i2c.SetLibraryOption(OPT_I2CTIMEOUT, Value);

			// set raw bus mode
			if (cbRaw.Checked) {
				Form1.i2c.SetLibraryOption(OPT_RAWBUS, 1);
			} else {
				Form1.i2c.SetLibraryOption(OPT_RAWBUS, 0);
			}

			// close form and refresh list of monitors

			Close();
			// frm1 must have been assigned by whoever opened this form. The refresh runs after
			// every option has been written, so the monitor list is rebuilt under the new
			// settings.
			frm1.ClickRefresh();
		}

		private void bkCancel_Click(object sender, System.EventArgs e)
		{
			Close();
		}

		private void bkDefault_Click(object sender, System.EventArgs e)
		{
			// Resets the logic, frequency and timeout controls but leaves cbRaw as it is. The
			// values take effect only if OK is clicked afterwards.
			rb1.Checked = true;
			edFreq.Text = "20000";
			edTimeout.Text = "2500";
		}

		//Form overrides dispose to clean up the component list.
		protected override void Dispose(bool disposing)
		{
			if (disposing) {
				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.cbRaw = new System.Windows.Forms.CheckBox();
			this.Label5 = new System.Windows.Forms.Label();
			this.edTimeout = new System.Windows.Forms.TextBox();
			this.Label4 = new System.Windows.Forms.Label();
			this.edFreq = new System.Windows.Forms.TextBox();
			this.rb5 = new System.Windows.Forms.RadioButton();
			this.rb4 = new System.Windows.Forms.RadioButton();
			this.rb3 = new System.Windows.Forms.RadioButton();
			this.rb2 = new System.Windows.Forms.RadioButton();
			this.rb1 = new System.Windows.Forms.RadioButton();
			this.bkDefault = new System.Windows.Forms.Button();
			this.bkCancel = new System.Windows.Forms.Button();
			this.bkOK = new System.Windows.Forms.Button();
			this.Label3 = new System.Windows.Forms.Label();
			this.Label2 = new System.Windows.Forms.Label();
			this.Label1 = new System.Windows.Forms.Label();
			this.SuspendLayout();
			//
			//cbRaw
			//
			this.cbRaw.AutoSize = true;
			this.cbRaw.Location = new System.Drawing.Point(7, 340);
			this.cbRaw.Name = "cbRaw";
			this.cbRaw.Size = new System.Drawing.Size(108, 17);
			this.cbRaw.TabIndex = 31;
			this.cbRaw.Text = "Raw buses mode";
			this.cbRaw.UseVisualStyleBackColor = true;
			//
			//Label5
			//
			this.Label5.AutoSize = true;
			this.Label5.Location = new System.Drawing.Point(119, 295);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(72, 13);
			this.Label5.TabIndex = 30;
			this.Label5.Text = "microseconds";
			//
			//edTimeout
			//
			this.edTimeout.Location = new System.Drawing.Point(36, 288);
			this.edTimeout.Name = "edTimeout";
			this.edTimeout.Size = new System.Drawing.Size(75, 20);
			this.edTimeout.TabIndex = 29;
			//
			//Label4
			//
			this.Label4.AutoSize = true;
			this.Label4.Location = new System.Drawing.Point(119, 210);
			this.Label4.Name = "Label4";
			this.Label4.Size = new System.Drawing.Size(20, 13);
			this.Label4.TabIndex = 28;
			this.Label4.Text = "Hz";
			//
			//edFreq
			//
			this.edFreq.Location = new System.Drawing.Point(36, 203);
			this.edFreq.Name = "edFreq";
			this.edFreq.Size = new System.Drawing.Size(75, 20);
			this.edFreq.TabIndex = 27;
			//
			//rb5
			//
			this.rb5.AutoSize = true;
			this.rb5.Location = new System.Drawing.Point(36, 136);
			this.rb5.Name = "rb5";
			this.rb5.Size = new System.Drawing.Size(328, 17);
			this.rb5.TabIndex = 26;
			this.rb5.Text = "Ask video driver and if nothing found then native communication";
			this.rb5.UseVisualStyleBackColor = true;
			//
			//rb4
			//
			this.rb4.AutoSize = true;
			this.rb4.Location = new System.Drawing.Point(36, 113);
			this.rb4.Name = "rb4";
			this.rb4.Size = new System.Drawing.Size(248, 17);
			this.rb4.TabIndex = 25;
			this.rb4.Text = "No native communication, ask video driver only";
			this.rb4.UseVisualStyleBackColor = true;
			//
			//rb3
			//
			this.rb3.AutoSize = true;
			this.rb3.Location = new System.Drawing.Point(36, 90);
			this.rb3.Name = "rb3";
			this.rb3.Size = new System.Drawing.Size(253, 17);
			this.rb3.TabIndex = 24;
			this.rb3.Text = "Native communication and then ask video driver";
			this.rb3.UseVisualStyleBackColor = true;
			//
			//rb2
			//
			this.rb2.AutoSize = true;
			this.rb2.Location = new System.Drawing.Point(36, 67);
			this.rb2.Name = "rb2";
			this.rb2.Size = new System.Drawing.Size(152, 17);
			this.rb2.TabIndex = 23;
			this.rb2.Text = "Native communication only";
			this.rb2.UseVisualStyleBackColor = true;
			//
			//rb1
			//
			this.rb1.AutoSize = true;
			this.rb1.Checked = true;
			this.rb1.Location = new System.Drawing.Point(36, 44);
			this.rb1.Name = "rb1";
			this.rb1.Size = new System.Drawing.Size(370, 17);
			this.rb1.TabIndex = 22;
			this.rb1.TabStop = true;
			this.rb1.Text = "Native communication and if nothing found then ask video driver (default)";
			this.rb1.UseVisualStyleBackColor = true;
			//
			//bkDefault
			//
			this.bkDefault.Location = new System.Drawing.Point(362, 413);
			this.bkDefault.Name = "bkDefault";
			this.bkDefault.Size = new System.Drawing.Size(75, 23);
			this.bkDefault.TabIndex = 21;
			this.bkDefault.Text = "Default";
			this.bkDefault.UseVisualStyleBackColor = true;
			this.bkDefault.Click += new System.EventHandler(this.bkDefault_Click);
			//
			//bkCancel
			//
			this.bkCancel.Location = new System.Drawing.Point(281, 413);
			this.bkCancel.Name = "bkCancel";
			this.bkCancel.Size = new System.Drawing.Size(75, 23);
			this.bkCancel.TabIndex = 20;
			this.bkCancel.Text = "Cancel";
			this.bkCancel.UseVisualStyleBackColor = true;
			this.bkCancel.Click += new System.EventHandler(this.bkCancel_Click);
			//
			//bkOK
			//
			this.bkOK.Location = new System.Drawing.Point(200, 413);
			this.bkOK.Name = "bkOK";
			this.bkOK.Size = new System.Drawing.Size(75, 23);
			this.bkOK.TabIndex = 19;
			this.bkOK.Text = "OK";
			this.bkOK.UseVisualStyleBackColor = true;
			this.bkOK.Click += new System.EventHandler(this.bkOK_Click);
			//
			//Label3
			//
			this.Label3.AutoSize = true;
			this.Label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 204);
			this.Label3.Location = new System.Drawing.Point(12, 263);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(99, 13);
			this.Label3.TabIndex = 18;
			this.Label3.Text = "I2C bus timeout:";
			//
			//Label2
			//
			this.Label2.AutoSize = true;
			this.Label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 204);
			this.Label2.Location = new System.Drawing.Point(12, 178);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(114, 13);
			this.Label2.TabIndex = 17;
			this.Label2.Text = "I2C bus frequency:";
			//
			//Label1
			//
			this.Label1.AutoSize = true;
			this.Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 204);
			this.Label1.Location = new System.Drawing.Point(12, 16);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(127, 13);
			this.Label1.TabIndex = 16;
			this.Label1.Text = "Communication logic:";
			//
			//Form3
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(644, 448);
			this.Controls.Add(this.cbRaw);
			this.Controls.Add(this.Label5);
			this.Controls.Add(this.edTimeout);
			this.Controls.Add(this.Label4);
			this.Controls.Add(this.edFreq);
			this.Controls.Add(this.rb5);
			this.Controls.Add(this.rb4);
			this.Controls.Add(this.rb3);
			this.Controls.Add(this.rb2);
			this.Controls.Add(this.rb1);
			this.Controls.Add(this.bkDefault);
			this.Controls.Add(this.bkCancel);
			this.Controls.Add(this.bkOK);
			this.Controls.Add(this.Label3);
			this.Controls.Add(this.Label2);
			this.Controls.Add(this.Label1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "Form3";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Library Options";
			this.Load += new System.EventHandler(this.Form3_Load);
			this.ResumeLayout(false);
			this.PerformLayout();

		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		internal System.Windows.Forms.CheckBox cbRaw;
		internal System.Windows.Forms.Label Label5;
		internal System.Windows.Forms.TextBox edTimeout;
		internal System.Windows.Forms.Label Label4;
		internal System.Windows.Forms.TextBox edFreq;
		internal System.Windows.Forms.RadioButton rb5;
		internal System.Windows.Forms.RadioButton rb4;
		internal System.Windows.Forms.RadioButton rb3;
		internal System.Windows.Forms.RadioButton rb2;
		internal System.Windows.Forms.RadioButton rb1;
		internal System.Windows.Forms.Button bkDefault;
		internal System.Windows.Forms.Button bkCancel;
		internal System.Windows.Forms.Button bkOK;
		internal System.Windows.Forms.Label Label3;
		internal System.Windows.Forms.Label Label2;
		internal System.Windows.Forms.Label Label1;
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.

		#endregion

		#region  Library options 

		public const int OPT_COMMLOGIC = 0;
		public const int OPT_I2CFREQ = 1;
		public const int OPT_I2CTIMEOUT = 2;
		public const int OPT_RAWBUS = 3;
		public const int COMMLOGIC_MODE1 = 1;
		public const int COMMLOGIC_MODE2 = 2;
		public const int COMMLOGIC_MODE3 = 3;
		public const int COMMLOGIC_MODE4 = 4;
		public const int COMMLOGIC_MODE5 = 5;

		#endregion

		/// <summary>
		/// Set by the caller before OK is used, because bkOK_Click calls ClickRefresh on it.
		/// </summary>
		public Form1 frm1;
	}

}
