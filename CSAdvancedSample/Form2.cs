/*
 * Shows the parsed EDID of one display as a two-column list of option names and values. When the
 * form loads, it takes the display number from Form1.Displays at index Form1.CurInd and asks
 * Form1.i2c.ReadEDID for a handle. It then passes that handle to GetEDIDOption once for each of
 * the nineteen EDID_ option codes, in order. Each successful read is passed through
 * Form1.TrimBuffer and placed in the Value column, and a failed one shows "-". The Close button
 * only closes the form.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace CSAdvancedSample
{
	/// <summary>
	/// A fixed-size dialog whose list is filled only in Form2_Load, so the rows describe whichever
	/// display Form1 had selected at the moment the form loaded.
	/// </summary>
	public class Form2 : System.Windows.Forms.Form
	{
		#region  Windows Form Designer generated code 

		/// <summary>
		/// Builds the list in Details view with the Option column (150 px) before the Value column
		/// (350 px) and allows one selected row at a time. It also wires the Load and Close
		/// handlers. Form2_Load depends on this column order, because it adds each value as the
		/// first subitem of a row.
		/// </summary>
		private void InitializeComponent()
		{
			this.ColumnHeader2 = new System.Windows.Forms.ColumnHeader();
			this.bkClose = new System.Windows.Forms.Button();
			this.lv = new System.Windows.Forms.ListView();
			this.ColumnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.SuspendLayout();
			//
			//ColumnHeader2
			//
			this.ColumnHeader2.Text = "Value";
			this.ColumnHeader2.Width = 350;
			//
			//bkClose
			//
			this.bkClose.Location = new System.Drawing.Point(244, 339);
			this.bkClose.Name = "bkClose";
			this.bkClose.Size = new System.Drawing.Size(75, 23);
			this.bkClose.TabIndex = 3;
			this.bkClose.Text = "Close";
			this.bkClose.UseVisualStyleBackColor = true;
			this.bkClose.Click += new System.EventHandler(this.bkClose_Click);
			//
			//lv
			//
			this.lv.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
			this.ColumnHeader1,
			this.ColumnHeader2});
			this.lv.FullRowSelect = true;
			this.lv.GridLines = true;
			this.lv.Location = new System.Drawing.Point(11, 11);
			this.lv.MultiSelect = false;
			this.lv.Name = "lv";
			this.lv.Size = new System.Drawing.Size(540, 322);
			this.lv.TabIndex = 2;
			this.lv.UseCompatibleStateImageBehavior = false;
			this.lv.View = System.Windows.Forms.View.Details;
			//
			//ColumnHeader1
			//
			this.ColumnHeader1.Text = "Option";
			this.ColumnHeader1.Width = 150;
			//
			//Form2
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(562, 372);
			this.Controls.Add(this.bkClose);
			this.Controls.Add(this.lv);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "Form2";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "EDID parser";
			this.Load += new System.EventHandler(this.Form2_Load);
			this.ResumeLayout(false);

		}

		//Form overrides dispose to clean up the component list.
		protected override void Dispose(bool disposing)
		{
			// The designer's components are released only on explicit disposal, and the base call
			// still runs in both cases.
			if (disposing) {
				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		internal System.Windows.Forms.ColumnHeader ColumnHeader2;
		internal System.Windows.Forms.Button bkClose;
		/// <summary>
		/// Holds one row per EDID option, in the same order as the blocks in Form2_Load.
		/// </summary>
		internal System.Windows.Forms.ListView lv;
		internal System.Windows.Forms.ColumnHeader ColumnHeader1;
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.

		#endregion

		#region  EDID options 

		public const int ERROR_FIRST = 0x70000000;
		/// <summary>
		/// Option codes passed to GetEDIDOption. They run from 1 to 19 and Form2_Load queries every
		/// one of them, so a new code here also needs a matching block there.
		/// </summary>
		public const int EDID_PNPID = 1;
		public const int EDID_MANUFACTURER = 2;
		public const int EDID_OPTIMALRESX = 3;
		public const int EDID_OPTIMALRESY = 4;
		public const int EDID_SERIALNUMBER = 5;
		public const int EDID_MONITORNAME = 6;
		public const int EDID_MINHFREQ = 7;
		public const int EDID_MAXHFREQ = 8;
		public const int EDID_MINVFREQ = 9;
		public const int EDID_MAXVFREQ = 10;
		public const int EDID_GAMMA = 11;
		public const int EDID_MANUFACTUREDATE = 12;
		public const int EDID_INPUTTYPE = 13;
		public const int EDID_HSIZE = 14;
		public const int EDID_VSIZE = 15;
		public const int EDID_ASPECTRATIO = 16;
		public const int EDID_POWERMAN = 17;
		public const int EDID_VERSION = 18;
		public const int EDID_DISPLAYTYPE = 19;

		#endregion

		public Form2()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Clearing the list first keeps rows from piling up if the handler runs again. The single
		/// EDIDHandle filled by ReadEDID is passed to every GetEDIDOption call, so ReadEDID must
		/// run before the first option is read.
		/// </summary>
		private void Form2_Load(object sender, System.EventArgs e)
		{
			// declare variables

			object EDIDHandle;
			int Display;
			int Result;
			// Passed by ref so the library can hand back its text. It is recreated before each
			// call, so every read starts from 1024 NUL characters whatever the previous call left
			// behind.
			string Buffer;

			// initialization

			Display = Form1.Displays[Form1.CurInd];
			lv.Items.Clear();

			// get display EDID

			Form1.i2c.ReadEDID(Display, out EDIDHandle);

			// EDID_PNPID

			ListViewItem item = lv.Items.Add("EDID_PNPID");
			// This length matches the 1024 passed as the size argument below. Changing one without
			// the other would tell the library a size that differs from the buffer.
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_PNPID, ref Buffer, 1024);
			// Results from ERROR_FIRST (0x70000000) upward count as failure, and any smaller
			// result, zero included, is taken as success. For example, a result of 0 shows the
			// text, while 0x70000001 shows "-".
			if (Result < ERROR_FIRST) {
				// TrimBuffer takes the buffer by ref, and its output replaces the padded string
				// before it goes into the Value column.
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				// The placeholder fills the second column, so every option name still gets a
				// complete row whether or not the read succeeded.
				item.SubItems.Add("-");
			}

			// EDID_MANUFACTURER

			item = lv.Items.Add("EDID_MANUFACTURER");
			// Every block below repeats the same sequence: allocate a new buffer, read the option,
			// then add the value or "-".
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_MANUFACTURER, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_OPTIMALRESX

			item = lv.Items.Add("EDID_OPTIMALRESX");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_OPTIMALRESX, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_OPTIMALRESY

			item = lv.Items.Add("EDID_OPTIMALRESY");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_OPTIMALRESY, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_SERIALNUMBER

			item = lv.Items.Add("EDID_SERIALNUMBER");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_SERIALNUMBER, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_MONITORNAME

			item = lv.Items.Add("EDID_MONITORNAME");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_MONITORNAME, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_MINHFREQ

			item = lv.Items.Add("EDID_MINHFREQ");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_MINHFREQ, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_MAXHFREQ

			item = lv.Items.Add("EDID_MAXHFREQ");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_MAXHFREQ, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_MINVFREQ

			item = lv.Items.Add("EDID_MINVFREQ");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_MINVFREQ, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_MAXVFREQ

			item = lv.Items.Add("EDID_MAXVFREQ");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_MAXVFREQ, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_GAMMA

			item = lv.Items.Add("EDID_GAMMA");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_GAMMA, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_MANUFACTUREDATE

			item = lv.Items.Add("EDID_MANUFACTUREDATE");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_MANUFACTUREDATE, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_INPUTTYPE

			item = lv.Items.Add("EDID_INPUTTYPE");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_INPUTTYPE, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_HSIZE

			item = lv.Items.Add("EDID_HSIZE");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_HSIZE, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_VSIZE

			item = lv.Items.Add("EDID_VSIZE");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_VSIZE, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_ASPECTRATIO

			item = lv.Items.Add("EDID_ASPECTRATIO");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_ASPECTRATIO, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_POWERMAN

			item = lv.Items.Add("EDID_POWERMAN");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_POWERMAN, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_VERSION

			item = lv.Items.Add("EDID_VERSION");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_VERSION, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

			// EDID_DISPLAYTYPE

			item = lv.Items.Add("EDID_DISPLAYTYPE");
			Buffer = new string('\0', 1024);
			Result = Form1.i2c.GetEDIDOption(ref EDIDHandle, EDID_DISPLAYTYPE, ref Buffer, 1024);
			if (Result < ERROR_FIRST) {
				Form1.TrimBuffer(ref Buffer);
				item.SubItems.Add(Buffer);
			} else {
				item.SubItems.Add("-");
			}

		}

		/// <summary>
		/// Closes the dialog without touching the EDID data or Form1's selection.
		/// </summary>
		private void bkClose_Click(object sender, System.EventArgs e)
		{
			Close();
		}

	}

}
