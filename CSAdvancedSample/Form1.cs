/*
 * Drives monitors through the WinI2CDDCClass library object. On load it initialises the library,
 * enumerates the devices into a combo box and a parallel handle array, and loads whichever tab is
 * visible for the selected device. State is shared through static fields (i2c, Displays, DevCnt,
 * CurInd) and through each tab page's Tag, which marks that tab stale (nonzero) or current (0).
 * Changing the device or the tab calls ts1show or ts2show, and each reloads only a stale tab. The
 * first tab dumps the EDID and offers one-shot commands. The second reads each picture control
 * into a 0..100 track bar, and the user's moves are scaled back with CalculateValue and written to
 * the monitor only once ts2's Tag is 0.
 */
namespace CSAdvancedSample
{
    using DDCHelperXLib;
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Reflection;
    using System.Text;
    using System.Threading;
    using System.Windows.Forms;

    /// <summary>
    /// Main window. It enumerates the monitors reachable through the WinI2C/DDC library, shows
    /// identification and capability data on the first tab, and maps each picture control on the
    /// second tab onto a 0..100 track bar.
    /// </summary>
    public class Form1 : Form
    {
        /// <summary>
        /// Designer component container. Dispose releases it only when it is not null.
        /// </summary>
        private System.ComponentModel.IContainer components;
        internal GroupBox gbBlueGain;
        internal Label lbBlueGainMax;
        internal Label lbBlueGainCur;
        internal TrackBar tbBlueGain;
        internal Label Label22;
        internal Label Label23;
        internal Label lbGreenGainMax;
        internal Label lbPosXCur;
        internal TrackBar tbPosX;
        internal Label Label30;
        internal Label Label31;
        internal GroupBox gbGreenGain;
        internal Label lbGreenGainCur;
        internal TrackBar tbGreenGain;
        internal Label Label18;
        internal Label Label19;
        internal Label lbBrightMax;
        internal Label lbBrightCur;
        /// <summary>
        /// Like the other eight track bars, this one runs 0..100, as set in InitializeComponent.
        /// Its position is a percentage of the matching *Max field, not a raw monitor value.
        /// </summary>
        internal TrackBar tbBrightness;
        internal Label Label21;
        internal GroupBox gbPosY;
        internal Label lbPosYMax;
        internal Label lbPosYCur;
        internal TrackBar tbPosY;
        internal Label Label26;
        internal Label Label27;
        internal Label Label7;
        internal GroupBox gbPosX;
        internal Label lbPosXMax;
        internal Button bkRefresh;
        /// <summary>
        /// Combo item i describes the handle in Displays[i]. The drop-down list style lets the user
        /// pick only enumerated entries, so SelectedIndex is always a valid slot or -1.
        /// </summary>
        internal ComboBox cbDevices;
        internal Button bkOptions;
        internal TrackBar tbContrast;
        /// <summary>
        /// Tab index 0 is ts1 and index 1 is ts2, in the order they are added in
        /// InitializeComponent. pc_SelectedIndexChanged relies on that order.
        /// </summary>
        internal TabControl pc;
        /// <summary>
        /// Tag holds a boxed int used as a staleness flag: nonzero means reload on the next show,
        /// and 0 means the contents belong to the current device.
        /// </summary>
        internal TabPage ts1;
        internal GroupBox grPower;
        internal Button bkTest;
        internal GroupBox gbSave;
        internal Button bkSave;
        internal GroupBox gbRestColor;
        internal Button bkRestoreColor;
        internal GroupBox gbRestAll;
        internal Button bkRestoreAll;
        internal GroupBox gbDegauss;
        internal Label Label6;
        internal Button bkDegauss;
        internal GroupBox gbTech;
        internal Label lbTech;
        internal Button bkGetTech;
        internal GroupBox gbCaps;
        internal TextBox mmCapabilites;
        internal Label Label4;
        internal Button bkGetCaps;
        internal GroupBox gbEDID;
        internal Label Label2;
        internal Button bkParseEDID;
        internal Button bkGetEDID;
        internal ListBox lbEDID;
        /// <summary>
        /// Same Tag protocol as ts1. In addition, the track bar handlers write to the monitor only
        /// while this Tag is 0.
        /// </summary>
        internal TabPage ts2;
        internal GroupBox gbHeight;
        internal Label lbHeightMax;
        internal Label lbHeightCur;
        internal TrackBar tbHeight;
        internal Label Label12;
        internal Label Label13;
        internal GroupBox gbWidth;
        internal Label lbWidthMax;
        internal Label lbWidthCur;
        internal TrackBar tbWidth;
        internal Label Label20;
        internal GroupBox gbRedGain;
        internal Label lbRedGainMax;
        internal Label lbRedGainCur;
        internal TrackBar tbRedGain;
        internal Label Label14;
        internal Label Label15;
        internal GroupBox gbContrast;
        internal Label lbContrastMax;
        internal Label lbContrastCur;
        internal Label Label10;
        internal Label Label11;
        internal GroupBox gbBrightness;
        internal Label Label5;
        internal Label Label3;
        internal Label lbVer;
        internal ToolStripMenuItem FileToolStripMenuItem;
        internal ToolStripMenuItem RefreshToolStripMenuItem;
        internal ToolStripSeparator ToolStripMenuItem1;
        internal ToolStripMenuItem ExitToolStripMenuItem;
        internal Label Label1;
        internal MenuStrip MenuStrip1;
        internal ToolStripMenuItem HelpToolStripMenuItem;
        internal ToolStripMenuItem HomePageToolStripMenuItem;
        
        /// <summary>
        /// Option selectors for GetEDIDOption on a buffer filled by ReadEDID. This form passes only
        /// EDID_MONITORNAME and EDID_PNPID, when it builds the device list.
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
        
        /// <summary>
        /// Library error codes share this base. The first-tab actions treat only returns greater
        /// than ERROR_FIRST as errors, so ERROR_FIRST itself and every lower value count as success
        /// there. The track bar setters reject any nonzero return.
        /// </summary>
        public const int ERROR_FIRST = 0x70000000;
        
        public const int ERROR_CANNOTINSTALLDRIVER = 0x70000001;
        
        public const int ERROR_CANNOTUNNSTALLDRIVER = 0x70000002;
        
        public const int ERROR_CANNOTSTARTDRIVER = 0x70000003;
        
        public const int ERROR_CANNOTSTOPDRIVER = 0x70000004;
        
        public const int ERROR_DRIVERNOTINSTALLED = 0x70000005;
        
        /// <summary>
        /// Form1_Load gives this code its own message. Every other initialisation failure is shown
        /// through ShowError.
        /// </summary>
        public const int ERROR_CANNOTOPENDRIVER = 0x70000006;
        
        public const int ERROR_DRIVERNOTOPENED = 0x70000007;
        
        public const int ERROR_INVALIDPARAMETER = 0x70000010;
        
        public const int ERROR_I2CREAD = 0x70000011;
        
        public const int ERROR_I2CWRITE = 0x70000012;
        
        public const int ERROR_INVALIDEDID = 0x70000013;
        
        public const int ERROR_INVALIDI2CADDRESS = 0x70000014;
        
        public const int ERROR_READCAPABILITES = 0x70000015;
        
        public const int ERROR_NOMOREDEVICES = 0x70000016;
        
        public const int ERROR_ENUMNOTSTARTED = 0x70000017;
        
        public const int ERROR_INVALIDDEVICE = 0x70000018;
        
        public const int ERROR_SMALLBUFFER = 0x70000019;
        
        public const int ERROR_COMMANDCODE = 0x7000001A;
        
        public const int ERROR_UNKNOWN = 0x7000001B;
        
        public const int ERROR_NOT_PCI_MODE = 0x7000001C;
        
        public const int ERROR_UNKNOWNOPTION = 0x7000001D;
        
        public const int ERROR_DATANOTFOUND = 0x7000001E;
        
        public const int ERROR_DEMOVERSION_NOTSUPPORTED = 0x700000F0;
        
        public const int ERROR_DEMOVERSION_EXPIRED = 0x700000F1;
        
        /// <summary>
        /// Technology codes that bkGetTech_Click matches one by one in its switch to pick a label
        /// text.
        /// </summary>
        public const int TECHNOLOGY_MASKCRT = 1;
        
        public const int TECHNOLOGY_GRILLCRT = 2;
        
        public const int TECHNOLOGY_TFT = 3;
        
        public const int TECHNOLOGY_LCOS = 4;
        
        public const int TECHNOLOGY_PLASMA = 5;
        
        public const int TECHNOLOGY_OLED = 6;
        
        public const int TECHNOLOGY_EL = 7;
        
        public const int TECHNOLOGY_MEM = 8;
        
        public const int TECHNOLOGY_FED = 9;
        
        /// <summary>
        /// Power modes for SetMonitorPowerMode. bkTest_Click sends POWER_OFF and then POWER_ON.
        /// </summary>
        public const int POWER_ON = 1;
        
        public const int POWER_STANDBY = 2;
        
        public const int POWER_SUSPEND = 3;
        
        public const int POWER_OFF = 4;
        
        /// <summary>
        /// Colour selector for GetMonitorGain and SetMonitorGain. Reader and writer of one colour
        /// must pass the same constant, so that the max stored by ts2show scales the right channel.
        /// </summary>
        public const int GAINTYPE_RED = 0;
        
        public const int GAINTYPE_GREEN = 1;
        
        public const int GAINTYPE_BLUE = 2;
        
        /// <summary>
        /// Axis selector shared by GetMonitorDisplayAreaPosition and SetMonitorDisplayAreaPosition.
        /// </summary>
        public const int POSTYPE_X = 0;
        
        public const int POSTYPE_Y = 1;
        
        /// <summary>
        /// Dimension selector shared by GetMonitorDisplayAreaSize and SetMonitorDisplayAreaSize.
        /// </summary>
        public const int SIZETYPE_WIDTH = 0;
        
        public const int SIZETYPE_HEIGHT = 1;
        
        /// <summary>
        /// Created once together with this form. bkParseEDID_Click shows this same instance each
        /// time instead of creating a new one per click.
        /// </summary>
        private Form2 frm2 = new Form2();
        
        /// <summary>
        /// Also created once and reused. bkOptions_Click sets its frm1 field before every
        /// ShowDialog.
        /// </summary>
        private Form3 frm3 = new Form3();
        
        /// <summary>
        /// Static, so one library object serves the process and can be reached as Form1.i2c without
        /// a Form1 instance. InitDDCHelper in Form1_Load has to succeed before the other calls are
        /// made.
        /// </summary>
        public static WinI2CDDCClass i2c = new WinI2CDDCClass();
        
        /// <summary>
        /// Device handles in enumeration order. Index i here belongs to combo box item i, so the
        /// combo index can be used directly as an index into this array. Room for ten entries.
        /// </summary>
        public static int[] Displays = new int[10];
        
        /// <summary>
        /// Number of handles stored in Displays. During enumeration it is also the slot that the
        /// next handle is written into. Each refresh resets it to 0.
        /// </summary>
        public static int DevCnt = 0;
        
        /// <summary>
        /// Index of the selected device in Displays and cbDevices. A value of -1 means no device is
        /// selected, and every library call below is skipped in that case.
        /// </summary>
        public static int CurInd = 0;
        
        /// <summary>
        /// Maximum values reported by the last ts2show. They are used to scale both ways between
        /// raw monitor values and track bar percentages, so they must belong to the same device as
        /// CurInd.
        /// </summary>
        private int BrightMax;
        
        private int ContrastMax;
        
        private int RedGainMax;
        
        private int GreenGainMax;
        
        private int BlueGainMax;
        
        private int PosXMax;
        
        private int PosYMax;
        
        private int WidthMax;
        
        private int HeightMax;
        
        public Form1()
        {
            // Creates the controls and wires their handlers. It must run before the Tags below are
            // set, because ts1 and ts2 are null until then.
            this.InitializeComponent();
            // Both tabs start stale, so that they load, or disable their groups, when first shown.
            this.ts1.Tag = 1;
            this.ts2.Tag = 1;
        }
        
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if ((disposing && (null != this.components)))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        
        /// <summary>
        /// Library error codes are shown in hex. For example, 0x70000011 is shown as "Error
        /// #70000011".
        /// </summary>
        public static void ShowError(int err)
        {
            MessageBox.Show("Error #" + err.ToString("X"));
        }
        
        /// <summary>
        /// The library fills caller-supplied buffers that were pre-filled with NUL characters.
        /// Surrounding whitespace is removed, then any leading or trailing NULs, then the
        /// whitespace that stood before the NULs.
        /// </summary>
        public static void TrimBuffer(ref string buf)
        {
            buf = buf.Trim();
            // NUL is not whitespace to Trim(), so all three steps are needed. For example, "  ABC
            // \0\0" becomes "ABC \0\0", then "ABC ", then "ABC".
            buf = buf.Trim(new Char[] {
                    '\0'});
            buf = buf.Trim();
        }
        
        private void Form1_Load(object sender, EventArgs e)
        {
            // Initialisation must succeed before any other library call. On failure the form stays
            // up with no devices listed.
            int res = i2c.InitDDCHelper();
            i2c.WriteLog("VB.NET Advanced Sample");
            if ((res != 0))
            {
                // Checked before the generic branch, so that this code gets a readable hint
                // instead of a bare hex number.
                if ((res == ERROR_CANNOTOPENDRIVER))
                {
                    MessageBox.Show("Cannot open driver, probably driver is not installed or busy by another application.");
                    return;
                }
                ShowError(res);
                return;
            }
            int ver = i2c.GetLibraryVersion();
            // The version is packed as major * 100 + minor. For example, 215 is shown as "2.15".
            lbVer.Text = ver / 100 + "." + ver % 100;
            // Reuses the Refresh handler to enumerate devices and load the visible tab for the
            // first one.
            bkRefresh_Click(sender, e);
        }
        
        /// <summary>
        /// Rebuilds the device list from scratch, then forces both tabs to reload for whatever
        /// device ends up selected.
        /// </summary>
        private void bkRefresh_Click(object sender, EventArgs e)
        {
            this.cbDevices.Items.Clear();
            DevCnt = 0;
            // Set before any selection change, so that the selection handler always sees a
            // different index and marks the tabs stale.
            CurInd = -1;
            // Zero means a device was found. Any other value means there are no devices, and the
            // list stays empty.
            int res = i2c.EnumGetFirst(out Displays[DevCnt]);
            if ((res != 0))
            {
                return;
            }
            // 256-character buffers, matching the length passed to GetEDIDOption.
            string name = new string(new Char[256]);
            string pnpId = new string(new Char[256]);
            object EDIDbuf = null;
            // The EDID object is read once per device and then queried twice, for the name and for
            // the PnP ID.
            i2c.ReadEDID(Displays[DevCnt], out EDIDbuf);
            i2c.GetEDIDOption(ref EDIDbuf, EDID_MONITORNAME, ref name, 256);
            TrimBuffer(ref name);
            i2c.GetEDIDOption(ref EDIDbuf, EDID_PNPID, ref pnpId, 256);
            TrimBuffer(ref pnpId);
            // Item text is "monitor name (PnP ID)".
            this.cbDevices.Items.Add(name + " (" + pnpId + ")");
            // After the first device, DevCnt is 1, so the loop below writes the next handle into
            // Displays[1].
            DevCnt = (DevCnt + 1);
            // Enumeration continues until EnumGetNext returns nonzero. Each found handle is stored
            // at the same index as its combo item.
            while ((i2c.EnumGetNext(out Displays[DevCnt]) == 0))
            {
                // Fresh 256-character NUL buffers are built on each pass, because TrimBuffer
                // replaced the previous strings with shorter ones and GetEDIDOption is still told
                // 256.
                name = new string(new Char[256]);
                pnpId = new string(new Char[256]);
                i2c.ReadEDID(Displays[DevCnt], out EDIDbuf);
                i2c.GetEDIDOption(ref EDIDbuf, EDID_MONITORNAME, ref name, 256);
                TrimBuffer(ref name);
                i2c.GetEDIDOption(ref EDIDbuf, EDID_PNPID, ref pnpId, 256);
                TrimBuffer(ref pnpId);
                this.cbDevices.Items.Add(name + " (" + pnpId + ")");
                DevCnt = (DevCnt + 1);
            }
            if ((this.cbDevices.Items.Count > 0))
            {
                // Items.Clear left SelectedIndex at -1, so this assignment is a real change and
                // raises SelectedIndexChanged, which sets CurInd to 0.
                this.cbDevices.SelectedIndex = 0;
            }
            // Both tabs are marked stale again so the explicit call below reloads them for the new
            // list. Setting SelectedIndex may already have triggered the handler.
            this.ts1.Tag = 1;
            this.ts2.Tag = 1;
            cbDevices_SelectedIndexChanged(sender, e);
        }
        
        public void ClickRefresh()
        {
            // Public entry point to a full rescan, for code that holds a Form1 reference, such as
            // the frm1 field that bkOptions_Click hands to Form3.
            this.bkRefresh_Click(this, EventArgs.Empty);
        }
        
        /// <summary>
        /// The tabs are marked stale only when the index really changes. After that, only the
        /// visible tab is reloaded. The other tab loads when it is next selected.
        /// </summary>
        private void cbDevices_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The comparison has to run before the assignment below; if the index is unchanged,
            // both tabs keep their loaded data.
            if ((CurInd != this.cbDevices.SelectedIndex))
            {
                this.ts1.Tag = 1;
                this.ts2.Tag = 1;
            }
            CurInd = this.cbDevices.SelectedIndex;
            // Runs even when the index is unchanged. ts1show and ts2show then return at once for a
            // tab whose Tag is already 0.
            pc_SelectedIndexChanged(sender, e);
        }
        
        /// <summary>
        /// Copies a COM-returned byte array through reflection, one element at a time via Length
        /// and GetValue. If the object is not a byte[], the result is a single zero byte.
        /// </summary>
        private byte[] LoadComObjectIntoByteArray(object comObject)
        {
            // GetType on a null argument throws. DumpEDID calls this only after ReadEDID has
            // returned 0.
            System.Type src = comObject.GetType();
            System.Type dst = System.Type.GetType("System.Byte[]");
            byte[] resultArray = new byte[1];
            if (src.Equals(dst))
            {
                object[] objectArray = new object[1];
                // Length and each element are read through InvokeMember, so this works on whatever
                // object the COM call returned, once it is confirmed to be byte[].
                int objectLength = ((int)(src.InvokeMember("Length", BindingFlags.GetProperty, null, comObject, null)));
                resultArray = new byte[objectLength];
                for (int ind = 0; ind < objectLength; ind++)
                {
                    // One argument array is reused for every GetValue call, with only the index
                    // replaced, instead of allocating a new array per byte.
                    objectArray[0] = ind;
                    resultArray[ind] = ((byte)(src.InvokeMember("GetValue", BindingFlags.InvokeMethod, null, comObject, objectArray)));
                }
            }
            return resultArray;
        }
        
        /// <summary>
        /// Shows the 128-byte EDID base block as eight rows of 16 bytes in hex. Each row is
        /// prefixed with its offset.
        /// </summary>
        private void DumpEDID(int Display)
        {
            char[] hex = new char[] {
                    '0',
                    '1',
                    '2',
                    '3',
                    '4',
                    '5',
                    '6',
                    '7',
                    '8',
                    '9',
                    'A',
                    'B',
                    'C',
                    'D',
                    'E',
                    'F'};
            // One row is 4 + 16 * 3 = 52 characters, so the capacity of 100 holds a full row
            // without growing.
            System.Text.StringBuilder t = new System.Text.StringBuilder(100);
            object EDIDbuf = null;
            this.lbEDID.Items.Clear();
            // Each call reads the EDID again from the monitor. Nothing from the enumeration pass
            // is reused.
            int ret = i2c.ReadEDID(Display, out EDIDbuf);
            if ((ret != 0))
            {
                ShowError(ret);
                return;
            }
            // If the buffer is not a byte[], this returns a single zero byte. The loop bound then
            // admits no row, so the list stays empty.
            byte[] EDID = LoadComObjectIntoByteArray(EDIDbuf);
            char ch;
            // i steps through 0x00, 0x10, ... 0x70. Rows start at those offsets, as far as the
            // buffer holds whole rows.
            for (int i = 0; ((i < 0x80) && (i + 16 <= EDID.Length)); i += 16)
            {
                // The high nibble gives the first offset digit. i is always a multiple of 16, so
                // the low nibble is always 0. For example, i = 0x30 gives "30: ".
                ch = hex[i >> 4];
                t.Append(ch);
                ch = hex[i & 0x000F];
                t.Append(ch);
                t.Append(": ");
                for (int j = 0; (j < 16); j++)
                {
                    // Each byte becomes two hex digits, high nibble first. For example, 0xA5 gives
                    // "A5".
                    ch = hex[EDID[i + j] >> 4];
                    t.Append(ch);
                    ch = hex[EDID[i + j] & 0x000F];
                    t.Append(ch);
                    t.Append(" ");
                }
                this.lbEDID.Items.Add(t.ToString());
                // Setting Length to 0 empties the builder so it can be reused for the next row.
                t.Length = 0;
            }
        }
        
        /// <summary>
        /// Reloads the first tab only when its Tag is not 0. It first disables and clears every
        /// group, so with no device selected the tab stays empty.
        /// </summary>
        private void ts1show()
        {
            // Tag holds a boxed int, so Equals(0) is true only for an int 0. A Tag of another
            // numeric type, or a null Tag, would not be treated as current.
            if (this.ts1.Tag.Equals(0))
            {
                return;
            }
            // The Tag is cleared at the start. Nothing on this tab raises change events that write
            // to the monitor.
            this.ts1.Tag = 0;
            this.gbEDID.Enabled = false;
            this.gbCaps.Enabled = false;
            this.gbTech.Enabled = false;
            this.gbDegauss.Enabled = false;
            this.gbRestAll.Enabled = false;
            this.gbRestColor.Enabled = false;
            this.gbSave.Enabled = false;
            this.grPower.Enabled = false;
            this.lbEDID.Items.Clear();
            this.mmCapabilites.Clear();
            this.lbTech.Text = "---";
            // With no device, the groups stay disabled and cleared. The Tag is already 0, so the
            // tab stays empty until a refresh or device change marks it stale again.
            if ((CurInd < 0))
            {
                return;
            }
            this.gbEDID.Enabled = true;
            this.gbCaps.Enabled = true;
            this.gbTech.Enabled = true;
            this.gbDegauss.Enabled = true;
            this.gbRestAll.Enabled = true;
            this.gbRestColor.Enabled = true;
            this.gbSave.Enabled = true;
            this.grPower.Enabled = true;
            // Only the EDID dump loads automatically. The capabilities and technology fields wait
            // for their Get buttons.
            this.DumpEDID(Displays[CurInd]);
        }
        
        /// <summary>
        /// Converts a raw value into a 0..100 track bar position. For example, cur 30 with max 60
        /// gives 50. A max of 0 gives position 0 instead of dividing by zero.
        /// </summary>
        private int CalculatePos(int cur, int max)
        {
            if ((max == 0))
            {
                return 0;
            }
            // Integer division truncates: cur 45 with max 70 gives 4500 / 70 = 64. The result goes
            // to TrackBar.Value, which accepts only 0..100 here, so cur has to lie within 0..max.
            return ((100 * cur) / max);
        }
        
        /// <summary>
        /// Reloads the second tab when its Tag is not 0. Each group is enabled only if its getter
        /// returns 0. Unsupported controls stay disabled and show "---".
        /// </summary>
        private void ts2show()
        {
            // Same boxed-int Tag check as in ts1show.
            if (this.ts2.Tag.Equals(0))
            {
                return;
            }
            // The track bar Value assignments in this method raise ValueChanged. The handlers
            // ignore them because Tag is still nonzero here, so loading never writes back to the
            // monitor.
            this.gbBrightness.Enabled = false;
            this.lbBrightCur.Text = "---";
            this.lbBrightMax.Text = "---";
            this.tbBrightness.Value = 0;
            this.gbContrast.Enabled = false;
            this.lbContrastCur.Text = "---";
            this.lbContrastMax.Text = "---";
            this.tbContrast.Value = 0;
            this.gbRedGain.Enabled = false;
            this.lbRedGainCur.Text = "---";
            this.lbRedGainMax.Text = "---";
            this.tbRedGain.Value = 0;
            this.gbGreenGain.Enabled = false;
            this.lbGreenGainCur.Text = "---";
            this.lbGreenGainMax.Text = "---";
            this.tbGreenGain.Value = 0;
            this.gbBlueGain.Enabled = false;
            this.lbBlueGainCur.Text = "---";
            this.lbBlueGainMax.Text = "---";
            this.tbBlueGain.Value = 0;
            this.gbPosX.Enabled = false;
            this.lbPosXCur.Text = "---";
            this.lbPosXMax.Text = "---";
            this.tbPosX.Value = 0;
            this.gbPosY.Enabled = false;
            this.lbPosYCur.Text = "---";
            this.lbPosYMax.Text = "---";
            this.tbPosY.Value = 0;
            this.gbWidth.Enabled = false;
            this.lbWidthCur.Text = "---";
            this.lbWidthMax.Text = "---";
            this.tbWidth.Value = 0;
            this.gbHeight.Enabled = false;
            this.lbHeightCur.Text = "---";
            this.lbHeightMax.Text = "---";
            this.tbHeight.Value = 0;
            // Returning here leaves the Tag nonzero. The track bar handlers therefore stay
            // inactive, and the tab reloads when it is next shown.
            if ((CurInd < 0))
            {
                return;
            }
            int ret;
            
            int curValue = 0;
            
            // The getters also report a minimum, but all scaling in this form treats 0 as the low
            // end of each range.
            int MinValue = 0;
            
            // The getter writes the max straight into its field. The ValueChanged handler reads
            // that field later, so the read has to happen before the user can move the bar.
            ret = i2c.GetMonitorBrightness(Displays[CurInd], out MinValue, out curValue, out BrightMax);
            if ((ret == 0))
            {
                this.gbBrightness.Enabled = true;
                this.lbBrightCur.Text = curValue.ToString();
                this.lbBrightMax.Text = BrightMax.ToString();
                this.tbBrightness.Value = this.CalculatePos(curValue, BrightMax);
            }
            ret = i2c.GetMonitorContrast(Displays[CurInd], out MinValue, out curValue, out ContrastMax);
            if ((ret == 0))
            {
                this.gbContrast.Enabled = true;
                this.lbContrastCur.Text = curValue.ToString();
                this.lbContrastMax.Text = ContrastMax.ToString();
                this.tbContrast.Value = this.CalculatePos(curValue, ContrastMax);
            }
            ret = i2c.GetMonitorGain(Displays[CurInd], GAINTYPE_RED, out MinValue, out curValue, out RedGainMax);
            if ((ret == 0))
            {
                this.gbRedGain.Enabled = true;
                this.lbRedGainCur.Text = curValue.ToString();
                this.lbRedGainMax.Text = RedGainMax.ToString();
                this.tbRedGain.Value = this.CalculatePos(curValue, RedGainMax);
            }
            ret = i2c.GetMonitorGain(Displays[CurInd], GAINTYPE_GREEN, out MinValue, out curValue, out GreenGainMax);
            if ((ret == 0))
            {
                this.gbGreenGain.Enabled = true;
                this.lbGreenGainCur.Text = curValue.ToString();
                this.lbGreenGainMax.Text = GreenGainMax.ToString();
                this.tbGreenGain.Value = this.CalculatePos(curValue, GreenGainMax);
            }
            ret = i2c.GetMonitorGain(Displays[CurInd], GAINTYPE_BLUE, out MinValue, out curValue, out BlueGainMax);
            if ((ret == 0))
            {
                this.gbBlueGain.Enabled = true;
                this.lbBlueGainCur.Text = curValue.ToString();
                this.lbBlueGainMax.Text = BlueGainMax.ToString();
                this.tbBlueGain.Value = this.CalculatePos(curValue, BlueGainMax);
            }
            // A reported max of 0xFFFF or more fails the second test, and the group stays disabled
            // just as it would for an error code.
            ret = i2c.GetMonitorDisplayAreaPosition(Displays[CurInd], POSTYPE_X, out MinValue, out curValue, out PosXMax);
            // some monitors do not support command but return OK (-1). Ignore it.
            if (((ret == 0) 
                        && (PosXMax < 0xFFFF)))
            {
                this.gbPosX.Enabled = true;
                this.lbPosXCur.Text = curValue.ToString();
                this.lbPosXMax.Text = PosXMax.ToString();
                this.tbPosX.Value = this.CalculatePos(curValue, PosXMax);
            }
            ret = i2c.GetMonitorDisplayAreaPosition(Displays[CurInd], POSTYPE_Y, out MinValue, out curValue, out PosYMax);
            // some monitors do not support command but return OK (-1). Ignore it.
            if (((ret == 0) 
                        && (PosYMax < 0xFFFF)))
            {
                this.gbPosY.Enabled = true;
                this.lbPosYCur.Text = curValue.ToString();
                this.lbPosYMax.Text = PosYMax.ToString();
                this.tbPosY.Value = this.CalculatePos(curValue, PosYMax);
            }
            ret = i2c.GetMonitorDisplayAreaSize(Displays[CurInd], SIZETYPE_WIDTH, out MinValue, out curValue, out WidthMax);
            // some monitors do not support command but return OK (-1). Ignore it.
            if (((ret == 0) 
                        && (WidthMax < 0xFFFF)))
            {
                this.gbWidth.Enabled = true;
                this.lbWidthCur.Text = curValue.ToString();
                this.lbWidthMax.Text = WidthMax.ToString();
                this.tbWidth.Value = this.CalculatePos(curValue, WidthMax);
            }
            ret = i2c.GetMonitorDisplayAreaSize(Displays[CurInd], SIZETYPE_HEIGHT, out MinValue, out curValue, out HeightMax);
            // some monitors do not support command but return OK (-1). Ignore it.
            if (((ret == 0) 
                        && (HeightMax < 0xFFFF)))
            {
                this.gbHeight.Enabled = true;
                this.lbHeightCur.Text = curValue.ToString();
                this.lbHeightMax.Text = HeightMax.ToString();
                this.tbHeight.Value = this.CalculatePos(curValue, HeightMax);
            }
            // The Tag is cleared only after every track bar has been set. From this point, user
            // moves on this tab are sent to the monitor.
            this.ts2.Tag = 0;
        }
        
        /// <summary>
        /// Only the tab being shown is loaded. The Tag flags keep switching back and forth from
        /// re-reading the monitor.
        /// </summary>
        private void pc_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Two separate tests, each tied to one tab index. Any other index loads nothing.
            if ((this.pc.SelectedIndex == 0))
            {
                ts1show();
            }
            if ((this.pc.SelectedIndex == 1))
            {
                ts2show();
            }
        }
        
        private void bkGetEDID_Click(object sender, EventArgs e)
        {
            // Re-reads and redraws the dump on demand, even when the tab is current.
            if ((CurInd < 0))
            {
                return;
            }
            this.DumpEDID(Displays[CurInd]);
        }
        
        private void bkGetCaps_Click(object sender, EventArgs e)
        {
            if ((CurInd < 0))
            {
                return;
            }
            // Cleared first, so that a failed read leaves the box empty instead of showing an
            // earlier string.
            this.mmCapabilites.Clear();
            int ret;
            // The 1024 passed below must match this buffer's length.
            string cap = (new string(new Char[1024]));
            ret = i2c.GetMonitorCapabilitesStr(Displays[CurInd], ref cap, 1024);
            // Trimmed before the result is checked. On an error the trimmed text is discarded, and
            // the box stays cleared.
            TrimBuffer(ref cap);
            // Values above ERROR_FIRST are library error codes. Lower values count as success
            // here.
            if ((ret > ERROR_FIRST))
            {
                ShowError(ret);
                return;
            }
            this.mmCapabilites.Text = cap;
        }
        
        private void bkGetTech_Click(object sender, EventArgs e)
        {
            if ((CurInd < 0))
            {
                return;
            }
            this.lbTech.Text = "---";
            // The return value is either a TECHNOLOGY_* code or an error code above ERROR_FIRST.
            int ret = i2c.GetMonitorTechnologyType(Displays[CurInd]);
            if ((ret > ERROR_FIRST))
            {
                ShowError(ret);
                return;
            }
            // An unlisted technology code leaves the label at "---".
            switch (ret)
            {
                case TECHNOLOGY_MASKCRT:
                    this.lbTech.Text = "Shadow-mask cathode ray tube (CRT)";
                    break;
                case TECHNOLOGY_GRILLCRT:
                    this.lbTech.Text = "Aperture-grill CRT";
                    break;
                case TECHNOLOGY_TFT:
                    this.lbTech.Text = "Thin-film transistor (TFT) display";
                    break;
                case TECHNOLOGY_LCOS:
                    this.lbTech.Text = "Liquid crystal on silicon (LCOS) display";
                    break;
                case TECHNOLOGY_PLASMA:
                    this.lbTech.Text = "Plasma display";
                    break;
                case TECHNOLOGY_OLED:
                    this.lbTech.Text = "Organic light emitting diode (LED) display";
                    break;
                case TECHNOLOGY_EL:
                    this.lbTech.Text = "Electroluminescent display";
                    break;
                case TECHNOLOGY_MEM:
                    this.lbTech.Text = "Microelectromechanical display";
                    break;
                case TECHNOLOGY_FED:
                    this.lbTech.Text = "Field emission device (FED) display";
                    break;
            }
        }
        
        private void bkRestoreAll_Click(object sender, EventArgs e)
        {
            if ((CurInd < 0))
            {
                return;
            }
            // Sends one command per click. The second tab's Tag is not changed here, so its track
            // bars keep the values read earlier until that tab is marked stale again.
            int ret = i2c.RestoreMonitorFactoryDefaults((Displays[CurInd]));
            if ((ret > ERROR_FIRST))
            {
                ShowError(ret);
            }
        }
        
        private void bkSave_Click(object sender, EventArgs e)
        {
            if ((CurInd < 0))
            {
                return;
            }
            // Same pattern as bkRestoreAll_Click: one library call, with an error shown only when
            // the return is above ERROR_FIRST.
            int ret = i2c.SaveCurrentMonitorSettings((Displays[CurInd]));
            if ((ret > ERROR_FIRST))
            {
                ShowError(ret);
            }
        }
        
        private void bkDegauss_Click(object sender, EventArgs e)
        {
            if ((CurInd < 0))
            {
                return;
            }
            // Sent to whatever device is selected. The Label6 text is the only hint that this
            // applies to CRTs, because the code does not check the technology type first.
            int ret = i2c.DegaussMonitor((Displays[CurInd]));
            if ((ret > ERROR_FIRST))
            {
                ShowError(ret);
            }
        }
        
        private void bkRestoreColor_Click(object sender, EventArgs e)
        {
            if ((CurInd < 0))
            {
                return;
            }
            // Same single-call pattern, using the colour-only factory reset.
            int ret = i2c.RestoreMonitorFactoryColorDefaults((Displays[CurInd]));
            if ((ret > ERROR_FIRST))
            {
                ShowError(ret);
            }
        }
        
        private void bkTest_Click(object sender, EventArgs e)
        {
            if ((CurInd < 0))
            {
                return;
            }
            MessageBox.Show("This test will set standby mode for 5 seconds.");
            // The monitor is switched off first. On an error code, it is never sent the power-on
            // command.
            int ret = i2c.SetMonitorPowerMode(Displays[CurInd], POWER_OFF);
            if ((ret > ERROR_FIRST))
            {
                ShowError(ret);
                return;
            }
            // This sleep runs on the UI thread, so the form does not respond for the five seconds
            // before power returns.
            System.Threading.Thread.Sleep(5000);
            // Goes to the same handle as the power-off call. CurInd cannot change during the
            // sleep, because the blocked UI thread processes no selection events.
            ret = i2c.SetMonitorPowerMode(Displays[CurInd], POWER_ON);
            if ((ret > ERROR_FIRST))
            {
                ShowError(ret);
            }
        }
        
        private void bkParseEDID_Click(object sender, EventArgs e)
        {
            if ((CurInd < 0))
            {
                return;
            }
            // Modal, and reachable only with a device selected. The reused frm2 instance is shown
            // each time.
            frm2.ShowDialog();
        }
        
        private void bkOptions_Click(object sender, EventArgs e)
        {
            // Hands Form3 a reference to this form each time before showing it.
            frm3.frm1 = this;
            // Modal, so this form does not respond until the options dialog closes.
            frm3.ShowDialog();
        }
        
        private void RefreshToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The menu item and the Refresh button run the same rescan.
            this.ClickRefresh();
        }
        
        private void ExitToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Close();
        }
        
        private void HomePageToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Process.Start with a URL opens it through the shell. When that throws
            // Win32Exception, the catch block tries a second way.
            try
            {
                Process.Start("http://www.vendor.example/wini2cddc/");
            }
            catch (Win32Exception)
            {
                // Mono opens no URL through the shell; xdg-open is the system's opener there.
                Process.Start("xdg-open", "http://www.vendor.example/wini2cddc/");
            }
        }
        
        /// <summary>
        /// Converts a 0..100 track bar position back into a raw value, truncating. For example, pos
        /// 50 with max 60 gives 30, and pos 33 with max 60 gives 19. A round trip through
        /// CalculatePos can therefore land one step lower.
        /// </summary>
        private int CalculateValue(int pos, int max)
        {
            // pos is 0..100 from the track bar, so the product is at most 100 * max. A max of 0
            // gives 0 for every position.
            return (((max * pos) 
                        / 100));
        }
        
        /// <summary>
        /// Changes are ignored while the tab is stale or loading (Tag not 0). This keeps
        /// programmatic Value assignments in ts2show from being sent to the monitor.
        /// </summary>
        private void tbBrightness_ValueChanged(object sender, EventArgs e)
        {
            if (!ts2.Tag.Equals(0))
            {
                return;
            }
            if ((CurInd < 0))
            {
                return;
            }
            int ret;
            // For example, position 75 with BrightMax 80 gives 6000 / 100 = 60, which is sent to
            // the monitor.
            int value = CalculateValue(tbBrightness.Value, BrightMax);
            // ValueChanged fires on every step of a drag or a key press, so each step sends its
            // own write to the monitor.
            ret = i2c.SetMonitorBrightness(Displays[CurInd], (value));
            // Setters treat any nonzero result as an error, unlike the first-tab actions, which
            // compare against ERROR_FIRST.
            if ((ret != 0))
            {
                ShowError(ret);
                return;
            }
            // The current-value label is updated only after the monitor accepted the new value.
            this.lbBrightCur.Text = value.ToString();
        }
        
        private void tbContrast_ValueChanged(object sender, EventArgs e)
        {
            if (!ts2.Tag.Equals(0))
            {
                return;
            }
            if ((CurInd < 0))
            {
                return;
            }
            int ret;
            // Same flow as brightness, scaled by the ContrastMax that ts2show stored.
            int value = CalculateValue(tbContrast.Value, ContrastMax);
            ret = i2c.SetMonitorContrast(Displays[CurInd], value);
            if ((ret != 0))
            {
                ShowError(ret);
                return;
            }
            lbContrastCur.Text = value.ToString();
        }
        
        private void tbRedGain_ValueChanged(object sender, EventArgs e)
        {
            if (!ts2.Tag.Equals(0))
            {
                return;
            }
            if ((CurInd < 0))
            {
                return;
            }
            int ret;
            // GAINTYPE_RED here must match the selector used to read RedGainMax in ts2show.
            int value = CalculateValue(tbRedGain.Value, RedGainMax);
            ret = i2c.SetMonitorGain(Displays[CurInd], GAINTYPE_RED, value);
            if ((ret != 0))
            {
                ShowError(ret);
                return;
            }
            lbRedGainCur.Text = value.ToString();
        }
        
        private void tbGreenGain_ValueChanged(object sender, EventArgs e)
        {
            if (!ts2.Tag.Equals(0))
            {
                return;
            }
            if ((CurInd < 0))
            {
                return;
            }
            int ret;
            // Green channel, scaled by GreenGainMax. For example, position 50 with max 255 gives
            // 127.
            int value = CalculateValue(tbGreenGain.Value, GreenGainMax);
            ret = i2c.SetMonitorGain(Displays[CurInd], GAINTYPE_GREEN, value);
            if ((ret != 0))
            {
                ShowError(ret);
                return;
            }
            lbGreenGainCur.Text = value.ToString();
        }
        
        private void tbBlueGain_ValueChanged(object sender, EventArgs e)
        {
            if (!ts2.Tag.Equals(0))
            {
                return;
            }
            if ((CurInd < 0))
            {
                return;
            }
            int ret;
            // Blue channel, using the same read-scale-write-label order as the other gains.
            int value = CalculateValue(tbBlueGain.Value, BlueGainMax);
            ret = i2c.SetMonitorGain(Displays[CurInd], GAINTYPE_BLUE, value);
            if ((ret != 0))
            {
                ShowError(ret);
                return;
            }
            lbBlueGainCur.Text = value.ToString();
        }
        
        private void tbPosX_ValueChanged(object sender, EventArgs e)
        {
            if (!ts2.Tag.Equals(0))
            {
                return;
            }
            if ((CurInd < 0))
            {
                return;
            }
            int ret;
            // Horizontal position. The group is enabled only when ts2show accepted PosXMax, so
            // PosXMax here is below 0xFFFF.
            int value = CalculateValue(tbPosX.Value, PosXMax);
            ret = i2c.SetMonitorDisplayAreaPosition(Displays[CurInd], POSTYPE_X, value);
            if ((ret != 0))
            {
                ShowError(ret);
                return;
            }
            lbPosXCur.Text = value.ToString();
        }
        
        private void tbPosY_ValueChanged(object sender, EventArgs e)
        {
            if (!ts2.Tag.Equals(0))
            {
                return;
            }
            if ((CurInd < 0))
            {
                return;
            }
            int ret;
            // Vertical position, scaled by PosYMax and written with POSTYPE_Y.
            int value = CalculateValue(tbPosY.Value, PosYMax);
            ret = i2c.SetMonitorDisplayAreaPosition(Displays[CurInd], POSTYPE_Y, value);
            if ((ret != 0))
            {
                ShowError(ret);
                return;
            }
            lbPosYCur.Text = value.ToString();
        }
        
        private void tbWidth_ValueChanged(object sender, EventArgs e)
        {
            if (!ts2.Tag.Equals(0))
            {
                return;
            }
            if ((CurInd < 0))
            {
                return;
            }
            int ret;
            // Width, scaled by WidthMax and written with SIZETYPE_WIDTH. The label changes only
            // after the write returns 0.
            int value = CalculateValue(tbWidth.Value, WidthMax);
            ret = i2c.SetMonitorDisplayAreaSize(Displays[CurInd], SIZETYPE_WIDTH, value);
            if ((ret != 0))
            {
                ShowError(ret);
                return;
            }
            lbWidthCur.Text = value.ToString();
        }
        
        private void tbHeight_ValueChanged(object sender, EventArgs e)
        {
            if (!ts2.Tag.Equals(0))
            {
                return;
            }
            if ((CurInd < 0))
            {
                return;
            }
            int ret;
            // Height, scaled by HeightMax and written with SIZETYPE_HEIGHT, following the same
            // pattern as width.
            int value = CalculateValue(tbHeight.Value, HeightMax);
            ret = i2c.SetMonitorDisplayAreaSize(Displays[CurInd], SIZETYPE_HEIGHT, value);
            if ((ret != 0))
            {
                ShowError(ret);
                return;
            }
            lbHeightCur.Text = value.ToString();
        }
        
        /// <summary>
        /// Builds every control, sets each track bar's range to 0..100 and wires all event
        /// handlers. It leaves the tab Tags unset, so the constructor has to set them after this
        /// call.
        /// </summary>
        private void InitializeComponent()
        {
            this.gbBlueGain = new System.Windows.Forms.GroupBox();
            this.lbBlueGainMax = new System.Windows.Forms.Label();
            this.lbBlueGainCur = new System.Windows.Forms.Label();
            this.tbBlueGain = new System.Windows.Forms.TrackBar();
            this.Label22 = new System.Windows.Forms.Label();
            this.Label23 = new System.Windows.Forms.Label();
            this.lbGreenGainMax = new System.Windows.Forms.Label();
            this.lbPosXCur = new System.Windows.Forms.Label();
            this.tbPosX = new System.Windows.Forms.TrackBar();
            this.Label30 = new System.Windows.Forms.Label();
            this.Label31 = new System.Windows.Forms.Label();
            this.gbGreenGain = new System.Windows.Forms.GroupBox();
            this.lbGreenGainCur = new System.Windows.Forms.Label();
            this.tbGreenGain = new System.Windows.Forms.TrackBar();
            this.Label18 = new System.Windows.Forms.Label();
            this.Label19 = new System.Windows.Forms.Label();
            this.lbBrightMax = new System.Windows.Forms.Label();
            this.lbBrightCur = new System.Windows.Forms.Label();
            this.tbBrightness = new System.Windows.Forms.TrackBar();
            this.Label21 = new System.Windows.Forms.Label();
            this.gbPosY = new System.Windows.Forms.GroupBox();
            this.lbPosYMax = new System.Windows.Forms.Label();
            this.lbPosYCur = new System.Windows.Forms.Label();
            this.tbPosY = new System.Windows.Forms.TrackBar();
            this.Label26 = new System.Windows.Forms.Label();
            this.Label27 = new System.Windows.Forms.Label();
            this.Label7 = new System.Windows.Forms.Label();
            this.gbPosX = new System.Windows.Forms.GroupBox();
            this.lbPosXMax = new System.Windows.Forms.Label();
            this.bkRefresh = new System.Windows.Forms.Button();
            this.cbDevices = new System.Windows.Forms.ComboBox();
            this.bkOptions = new System.Windows.Forms.Button();
            this.tbContrast = new System.Windows.Forms.TrackBar();
            this.pc = new System.Windows.Forms.TabControl();
            this.ts1 = new System.Windows.Forms.TabPage();
            this.grPower = new System.Windows.Forms.GroupBox();
            this.bkTest = new System.Windows.Forms.Button();
            this.gbSave = new System.Windows.Forms.GroupBox();
            this.bkSave = new System.Windows.Forms.Button();
            this.gbRestColor = new System.Windows.Forms.GroupBox();
            this.bkRestoreColor = new System.Windows.Forms.Button();
            this.gbRestAll = new System.Windows.Forms.GroupBox();
            this.bkRestoreAll = new System.Windows.Forms.Button();
            this.gbDegauss = new System.Windows.Forms.GroupBox();
            this.Label6 = new System.Windows.Forms.Label();
            this.bkDegauss = new System.Windows.Forms.Button();
            this.gbTech = new System.Windows.Forms.GroupBox();
            this.lbTech = new System.Windows.Forms.Label();
            this.bkGetTech = new System.Windows.Forms.Button();
            this.gbCaps = new System.Windows.Forms.GroupBox();
            this.mmCapabilites = new System.Windows.Forms.TextBox();
            this.Label4 = new System.Windows.Forms.Label();
            this.bkGetCaps = new System.Windows.Forms.Button();
            this.gbEDID = new System.Windows.Forms.GroupBox();
            this.Label2 = new System.Windows.Forms.Label();
            this.bkParseEDID = new System.Windows.Forms.Button();
            this.bkGetEDID = new System.Windows.Forms.Button();
            this.lbEDID = new System.Windows.Forms.ListBox();
            this.ts2 = new System.Windows.Forms.TabPage();
            this.gbHeight = new System.Windows.Forms.GroupBox();
            this.lbHeightMax = new System.Windows.Forms.Label();
            this.lbHeightCur = new System.Windows.Forms.Label();
            this.tbHeight = new System.Windows.Forms.TrackBar();
            this.Label12 = new System.Windows.Forms.Label();
            this.Label13 = new System.Windows.Forms.Label();
            this.gbWidth = new System.Windows.Forms.GroupBox();
            this.lbWidthMax = new System.Windows.Forms.Label();
            this.lbWidthCur = new System.Windows.Forms.Label();
            this.tbWidth = new System.Windows.Forms.TrackBar();
            this.Label20 = new System.Windows.Forms.Label();
            this.gbRedGain = new System.Windows.Forms.GroupBox();
            this.lbRedGainMax = new System.Windows.Forms.Label();
            this.lbRedGainCur = new System.Windows.Forms.Label();
            this.tbRedGain = new System.Windows.Forms.TrackBar();
            this.Label14 = new System.Windows.Forms.Label();
            this.Label15 = new System.Windows.Forms.Label();
            this.gbContrast = new System.Windows.Forms.GroupBox();
            this.lbContrastMax = new System.Windows.Forms.Label();
            this.lbContrastCur = new System.Windows.Forms.Label();
            this.Label10 = new System.Windows.Forms.Label();
            this.Label11 = new System.Windows.Forms.Label();
            this.gbBrightness = new System.Windows.Forms.GroupBox();
            this.Label5 = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.lbVer = new System.Windows.Forms.Label();
            this.FileToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.RefreshToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItem1 = new System.Windows.Forms.ToolStripSeparator();
            this.ExitToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.Label1 = new System.Windows.Forms.Label();
            this.MenuStrip1 = new System.Windows.Forms.MenuStrip();
            this.HelpToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.HomePageToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.gbBlueGain.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbBlueGain)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbPosX)).BeginInit();
            this.gbGreenGain.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbGreenGain)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbBrightness)).BeginInit();
            this.gbPosY.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbPosY)).BeginInit();
            this.gbPosX.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbContrast)).BeginInit();
            this.pc.SuspendLayout();
            this.ts1.SuspendLayout();
            this.grPower.SuspendLayout();
            this.gbSave.SuspendLayout();
            this.gbRestColor.SuspendLayout();
            this.gbRestAll.SuspendLayout();
            this.gbDegauss.SuspendLayout();
            this.gbTech.SuspendLayout();
            this.gbCaps.SuspendLayout();
            this.gbEDID.SuspendLayout();
            this.ts2.SuspendLayout();
            this.gbHeight.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbHeight)).BeginInit();
            this.gbWidth.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbWidth)).BeginInit();
            this.gbRedGain.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbRedGain)).BeginInit();
            this.gbContrast.SuspendLayout();
            this.gbBrightness.SuspendLayout();
            this.MenuStrip1.SuspendLayout();
            this.SuspendLayout();
            // 
            // gbBlueGain
            // 
            this.gbBlueGain.Controls.Add(this.lbBlueGainMax);
            this.gbBlueGain.Controls.Add(this.lbBlueGainCur);
            this.gbBlueGain.Controls.Add(this.tbBlueGain);
            this.gbBlueGain.Controls.Add(this.Label22);
            this.gbBlueGain.Controls.Add(this.Label23);
            this.gbBlueGain.Location = new System.Drawing.Point(6, 309);
            this.gbBlueGain.Name = "gbBlueGain";
            this.gbBlueGain.Size = new System.Drawing.Size(354, 67);
            this.gbBlueGain.TabIndex = 4;
            this.gbBlueGain.TabStop = false;
            this.gbBlueGain.Text = "Blue Video Gain: ";
            // 
            // lbBlueGainMax
            // 
            this.lbBlueGainMax.AutoSize = true;
            this.lbBlueGainMax.ForeColor = System.Drawing.Color.Maroon;
            this.lbBlueGainMax.Location = new System.Drawing.Point(96, 42);
            this.lbBlueGainMax.Name = "lbBlueGainMax";
            this.lbBlueGainMax.Size = new System.Drawing.Size(16, 13);
            this.lbBlueGainMax.TabIndex = 4;
            this.lbBlueGainMax.Text = "---";
            // 
            // lbBlueGainCur
            // 
            this.lbBlueGainCur.AutoSize = true;
            this.lbBlueGainCur.ForeColor = System.Drawing.Color.Maroon;
            this.lbBlueGainCur.Location = new System.Drawing.Point(96, 21);
            this.lbBlueGainCur.Name = "lbBlueGainCur";
            this.lbBlueGainCur.Size = new System.Drawing.Size(16, 13);
            this.lbBlueGainCur.TabIndex = 3;
            this.lbBlueGainCur.Text = "---";
            // 
            // tbBlueGain
            // 
            this.tbBlueGain.Location = new System.Drawing.Point(156, 16);
            this.tbBlueGain.Maximum = 100;
            this.tbBlueGain.Name = "tbBlueGain";
            this.tbBlueGain.Size = new System.Drawing.Size(192, 45);
            this.tbBlueGain.TabIndex = 2;
            this.tbBlueGain.ValueChanged += new System.EventHandler(this.tbBlueGain_ValueChanged);
            // 
            // Label22
            // 
            this.Label22.AutoSize = true;
            this.Label22.Location = new System.Drawing.Point(16, 42);
            this.Label22.Name = "Label22";
            this.Label22.Size = new System.Drawing.Size(59, 13);
            this.Label22.TabIndex = 1;
            this.Label22.Text = "Max value:";
            // 
            // Label23
            // 
            this.Label23.AutoSize = true;
            this.Label23.Location = new System.Drawing.Point(16, 21);
            this.Label23.Name = "Label23";
            this.Label23.Size = new System.Drawing.Size(74, 13);
            this.Label23.TabIndex = 0;
            this.Label23.Text = "Current Value:";
            // 
            // lbGreenGainMax
            // 
            this.lbGreenGainMax.AutoSize = true;
            this.lbGreenGainMax.ForeColor = System.Drawing.Color.Maroon;
            this.lbGreenGainMax.Location = new System.Drawing.Point(96, 42);
            this.lbGreenGainMax.Name = "lbGreenGainMax";
            this.lbGreenGainMax.Size = new System.Drawing.Size(16, 13);
            this.lbGreenGainMax.TabIndex = 4;
            this.lbGreenGainMax.Text = "---";
            // 
            // lbPosXCur
            // 
            this.lbPosXCur.AutoSize = true;
            this.lbPosXCur.ForeColor = System.Drawing.Color.Maroon;
            this.lbPosXCur.Location = new System.Drawing.Point(96, 21);
            this.lbPosXCur.Name = "lbPosXCur";
            this.lbPosXCur.Size = new System.Drawing.Size(16, 13);
            this.lbPosXCur.TabIndex = 3;
            this.lbPosXCur.Text = "---";
            // 
            // tbPosX
            // 
            this.tbPosX.Location = new System.Drawing.Point(156, 16);
            this.tbPosX.Maximum = 100;
            this.tbPosX.Name = "tbPosX";
            this.tbPosX.Size = new System.Drawing.Size(192, 45);
            this.tbPosX.TabIndex = 2;
            this.tbPosX.ValueChanged += new System.EventHandler(this.tbPosX_ValueChanged);
            // 
            // Label30
            // 
            this.Label30.AutoSize = true;
            this.Label30.Location = new System.Drawing.Point(16, 42);
            this.Label30.Name = "Label30";
            this.Label30.Size = new System.Drawing.Size(59, 13);
            this.Label30.TabIndex = 1;
            this.Label30.Text = "Max value:";
            // 
            // Label31
            // 
            this.Label31.AutoSize = true;
            this.Label31.Location = new System.Drawing.Point(16, 21);
            this.Label31.Name = "Label31";
            this.Label31.Size = new System.Drawing.Size(74, 13);
            this.Label31.TabIndex = 0;
            this.Label31.Text = "Current Value:";
            // 
            // gbGreenGain
            // 
            this.gbGreenGain.Controls.Add(this.lbGreenGainMax);
            this.gbGreenGain.Controls.Add(this.lbGreenGainCur);
            this.gbGreenGain.Controls.Add(this.tbGreenGain);
            this.gbGreenGain.Controls.Add(this.Label18);
            this.gbGreenGain.Controls.Add(this.Label19);
            this.gbGreenGain.Location = new System.Drawing.Point(6, 236);
            this.gbGreenGain.Name = "gbGreenGain";
            this.gbGreenGain.Size = new System.Drawing.Size(354, 67);
            this.gbGreenGain.TabIndex = 3;
            this.gbGreenGain.TabStop = false;
            this.gbGreenGain.Text = "Green Video Gain: ";
            // 
            // lbGreenGainCur
            // 
            this.lbGreenGainCur.AutoSize = true;
            this.lbGreenGainCur.ForeColor = System.Drawing.Color.Maroon;
            this.lbGreenGainCur.Location = new System.Drawing.Point(96, 21);
            this.lbGreenGainCur.Name = "lbGreenGainCur";
            this.lbGreenGainCur.Size = new System.Drawing.Size(16, 13);
            this.lbGreenGainCur.TabIndex = 3;
            this.lbGreenGainCur.Text = "---";
            // 
            // tbGreenGain
            // 
            this.tbGreenGain.Location = new System.Drawing.Point(156, 16);
            this.tbGreenGain.Maximum = 100;
            this.tbGreenGain.Name = "tbGreenGain";
            this.tbGreenGain.Size = new System.Drawing.Size(192, 45);
            this.tbGreenGain.TabIndex = 2;
            this.tbGreenGain.ValueChanged += new System.EventHandler(this.tbGreenGain_ValueChanged);
            // 
            // Label18
            // 
            this.Label18.AutoSize = true;
            this.Label18.Location = new System.Drawing.Point(16, 42);
            this.Label18.Name = "Label18";
            this.Label18.Size = new System.Drawing.Size(59, 13);
            this.Label18.TabIndex = 1;
            this.Label18.Text = "Max value:";
            // 
            // Label19
            // 
            this.Label19.AutoSize = true;
            this.Label19.Location = new System.Drawing.Point(16, 21);
            this.Label19.Name = "Label19";
            this.Label19.Size = new System.Drawing.Size(74, 13);
            this.Label19.TabIndex = 0;
            this.Label19.Text = "Current Value:";
            // 
            // lbBrightMax
            // 
            this.lbBrightMax.AutoSize = true;
            this.lbBrightMax.ForeColor = System.Drawing.Color.Maroon;
            this.lbBrightMax.Location = new System.Drawing.Point(96, 42);
            this.lbBrightMax.Name = "lbBrightMax";
            this.lbBrightMax.Size = new System.Drawing.Size(16, 13);
            this.lbBrightMax.TabIndex = 4;
            this.lbBrightMax.Text = "---";
            // 
            // lbBrightCur
            // 
            this.lbBrightCur.AutoSize = true;
            this.lbBrightCur.ForeColor = System.Drawing.Color.Maroon;
            this.lbBrightCur.Location = new System.Drawing.Point(96, 21);
            this.lbBrightCur.Name = "lbBrightCur";
            this.lbBrightCur.Size = new System.Drawing.Size(16, 13);
            this.lbBrightCur.TabIndex = 3;
            this.lbBrightCur.Text = "---";
            // 
            // tbBrightness
            // 
            this.tbBrightness.Location = new System.Drawing.Point(156, 16);
            this.tbBrightness.Maximum = 100;
            this.tbBrightness.Name = "tbBrightness";
            this.tbBrightness.Size = new System.Drawing.Size(192, 45);
            this.tbBrightness.TabIndex = 2;
            this.tbBrightness.ValueChanged += new System.EventHandler(this.tbBrightness_ValueChanged);
            // 
            // Label21
            // 
            this.Label21.AutoSize = true;
            this.Label21.Location = new System.Drawing.Point(16, 21);
            this.Label21.Name = "Label21";
            this.Label21.Size = new System.Drawing.Size(74, 13);
            this.Label21.TabIndex = 0;
            this.Label21.Text = "Current Value:";
            // 
            // gbPosY
            // 
            this.gbPosY.Controls.Add(this.lbPosYMax);
            this.gbPosY.Controls.Add(this.lbPosYCur);
            this.gbPosY.Controls.Add(this.tbPosY);
            this.gbPosY.Controls.Add(this.Label26);
            this.gbPosY.Controls.Add(this.Label27);
            this.gbPosY.Location = new System.Drawing.Point(369, 90);
            this.gbPosY.Name = "gbPosY";
            this.gbPosY.Size = new System.Drawing.Size(354, 67);
            this.gbPosY.TabIndex = 6;
            this.gbPosY.TabStop = false;
            this.gbPosY.Text = "Display Area Position Y: ";
            // 
            // lbPosYMax
            // 
            this.lbPosYMax.AutoSize = true;
            this.lbPosYMax.ForeColor = System.Drawing.Color.Maroon;
            this.lbPosYMax.Location = new System.Drawing.Point(96, 42);
            this.lbPosYMax.Name = "lbPosYMax";
            this.lbPosYMax.Size = new System.Drawing.Size(16, 13);
            this.lbPosYMax.TabIndex = 4;
            this.lbPosYMax.Text = "---";
            // 
            // lbPosYCur
            // 
            this.lbPosYCur.AutoSize = true;
            this.lbPosYCur.ForeColor = System.Drawing.Color.Maroon;
            this.lbPosYCur.Location = new System.Drawing.Point(96, 21);
            this.lbPosYCur.Name = "lbPosYCur";
            this.lbPosYCur.Size = new System.Drawing.Size(16, 13);
            this.lbPosYCur.TabIndex = 3;
            this.lbPosYCur.Text = "---";
            // 
            // tbPosY
            // 
            this.tbPosY.Location = new System.Drawing.Point(156, 16);
            this.tbPosY.Maximum = 100;
            this.tbPosY.Name = "tbPosY";
            this.tbPosY.Size = new System.Drawing.Size(192, 45);
            this.tbPosY.TabIndex = 2;
            this.tbPosY.ValueChanged += new System.EventHandler(this.tbPosY_ValueChanged);
            // 
            // Label26
            // 
            this.Label26.AutoSize = true;
            this.Label26.Location = new System.Drawing.Point(16, 42);
            this.Label26.Name = "Label26";
            this.Label26.Size = new System.Drawing.Size(59, 13);
            this.Label26.TabIndex = 1;
            this.Label26.Text = "Max value:";
            // 
            // Label27
            // 
            this.Label27.AutoSize = true;
            this.Label27.Location = new System.Drawing.Point(16, 21);
            this.Label27.Name = "Label27";
            this.Label27.Size = new System.Drawing.Size(74, 13);
            this.Label27.TabIndex = 0;
            this.Label27.Text = "Current Value:";
            // 
            // Label7
            // 
            this.Label7.AutoSize = true;
            this.Label7.Location = new System.Drawing.Point(16, 42);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(59, 13);
            this.Label7.TabIndex = 1;
            this.Label7.Text = "Max value:";
            // 
            // gbPosX
            // 
            this.gbPosX.Controls.Add(this.lbPosXMax);
            this.gbPosX.Controls.Add(this.lbPosXCur);
            this.gbPosX.Controls.Add(this.tbPosX);
            this.gbPosX.Controls.Add(this.Label30);
            this.gbPosX.Controls.Add(this.Label31);
            this.gbPosX.Location = new System.Drawing.Point(369, 17);
            this.gbPosX.Name = "gbPosX";
            this.gbPosX.Size = new System.Drawing.Size(354, 67);
            this.gbPosX.TabIndex = 5;
            this.gbPosX.TabStop = false;
            this.gbPosX.Text = "Display Area Position X: ";
            // 
            // lbPosXMax
            // 
            this.lbPosXMax.AutoSize = true;
            this.lbPosXMax.ForeColor = System.Drawing.Color.Maroon;
            this.lbPosXMax.Location = new System.Drawing.Point(96, 42);
            this.lbPosXMax.Name = "lbPosXMax";
            this.lbPosXMax.Size = new System.Drawing.Size(16, 13);
            this.lbPosXMax.TabIndex = 4;
            this.lbPosXMax.Text = "---";
            // 
            // bkRefresh
            // 
            this.bkRefresh.Location = new System.Drawing.Point(652, 76);
            this.bkRefresh.Name = "bkRefresh";
            this.bkRefresh.Size = new System.Drawing.Size(75, 23);
            this.bkRefresh.TabIndex = 13;
            this.bkRefresh.Text = "Refresh";
            this.bkRefresh.UseVisualStyleBackColor = true;
            this.bkRefresh.Click += new System.EventHandler(this.bkRefresh_Click);
            // 
            // cbDevices
            // 
            this.cbDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbDevices.FormattingEnabled = true;
            this.cbDevices.Location = new System.Drawing.Point(94, 76);
            this.cbDevices.Name = "cbDevices";
            this.cbDevices.Size = new System.Drawing.Size(552, 21);
            this.cbDevices.TabIndex = 12;
            this.cbDevices.SelectedIndexChanged += new System.EventHandler(this.cbDevices_SelectedIndexChanged);
            // 
            // bkOptions
            // 
            this.bkOptions.Location = new System.Drawing.Point(579, 42);
            this.bkOptions.Name = "bkOptions";
            this.bkOptions.Size = new System.Drawing.Size(148, 23);
            this.bkOptions.TabIndex = 14;
            this.bkOptions.Text = "Library options...";
            this.bkOptions.UseVisualStyleBackColor = true;
            this.bkOptions.Click += new System.EventHandler(this.bkOptions_Click);
            // 
            // tbContrast
            // 
            this.tbContrast.Location = new System.Drawing.Point(156, 16);
            this.tbContrast.Maximum = 100;
            this.tbContrast.Name = "tbContrast";
            this.tbContrast.Size = new System.Drawing.Size(192, 45);
            this.tbContrast.TabIndex = 2;
            this.tbContrast.ValueChanged += new System.EventHandler(this.tbContrast_ValueChanged);
            // 
            // pc
            // 
            this.pc.Controls.Add(this.ts1);
            this.pc.Controls.Add(this.ts2);
            this.pc.Location = new System.Drawing.Point(-1, 126);
            this.pc.Name = "pc";
            this.pc.SelectedIndex = 0;
            this.pc.Size = new System.Drawing.Size(739, 552);
            this.pc.TabIndex = 15;
            this.pc.SelectedIndexChanged += new System.EventHandler(this.pc_SelectedIndexChanged);
            // 
            // ts1
            // 
            this.ts1.Controls.Add(this.grPower);
            this.ts1.Controls.Add(this.gbSave);
            this.ts1.Controls.Add(this.gbRestColor);
            this.ts1.Controls.Add(this.gbRestAll);
            this.ts1.Controls.Add(this.gbDegauss);
            this.ts1.Controls.Add(this.gbTech);
            this.ts1.Controls.Add(this.gbCaps);
            this.ts1.Controls.Add(this.gbEDID);
            this.ts1.Location = new System.Drawing.Point(4, 22);
            this.ts1.Name = "ts1";
            this.ts1.Padding = new System.Windows.Forms.Padding(3);
            this.ts1.Size = new System.Drawing.Size(731, 526);
            this.ts1.TabIndex = 0;
            this.ts1.Text = "Settings1";
            this.ts1.UseVisualStyleBackColor = true;
            // 
            // grPower
            // 
            this.grPower.Controls.Add(this.bkTest);
            this.grPower.Location = new System.Drawing.Point(369, 440);
            this.grPower.Name = "grPower";
            this.grPower.Size = new System.Drawing.Size(355, 74);
            this.grPower.TabIndex = 8;
            this.grPower.TabStop = false;
            this.grPower.Text = "Standby Mode: ";
            // 
            // bkTest
            // 
            this.bkTest.Location = new System.Drawing.Point(242, 45);
            this.bkTest.Name = "bkTest";
            this.bkTest.Size = new System.Drawing.Size(107, 23);
            this.bkTest.TabIndex = 1;
            this.bkTest.Text = "Test";
            this.bkTest.UseVisualStyleBackColor = true;
            this.bkTest.Click += new System.EventHandler(this.bkTest_Click);
            // 
            // gbSave
            // 
            this.gbSave.Controls.Add(this.bkSave);
            this.gbSave.Location = new System.Drawing.Point(6, 440);
            this.gbSave.Name = "gbSave";
            this.gbSave.Size = new System.Drawing.Size(355, 74);
            this.gbSave.TabIndex = 7;
            this.gbSave.TabStop = false;
            this.gbSave.Text = "Save current settings: ";
            // 
            // bkSave
            // 
            this.bkSave.Location = new System.Drawing.Point(242, 45);
            this.bkSave.Name = "bkSave";
            this.bkSave.Size = new System.Drawing.Size(107, 23);
            this.bkSave.TabIndex = 0;
            this.bkSave.Text = "Save";
            this.bkSave.UseVisualStyleBackColor = true;
            this.bkSave.Click += new System.EventHandler(this.bkSave_Click);
            // 
            // gbRestColor
            // 
            this.gbRestColor.Controls.Add(this.bkRestoreColor);
            this.gbRestColor.Location = new System.Drawing.Point(369, 360);
            this.gbRestColor.Name = "gbRestColor";
            this.gbRestColor.Size = new System.Drawing.Size(355, 74);
            this.gbRestColor.TabIndex = 6;
            this.gbRestColor.TabStop = false;
            this.gbRestColor.Text = "Restore Color Factory Defaults:  ";
            // 
            // bkRestoreColor
            // 
            this.bkRestoreColor.Location = new System.Drawing.Point(242, 45);
            this.bkRestoreColor.Name = "bkRestoreColor";
            this.bkRestoreColor.Size = new System.Drawing.Size(107, 23);
            this.bkRestoreColor.TabIndex = 1;
            this.bkRestoreColor.Text = "Restore";
            this.bkRestoreColor.UseVisualStyleBackColor = true;
            this.bkRestoreColor.Click += new System.EventHandler(this.bkRestoreColor_Click);
            // 
            // gbRestAll
            // 
            this.gbRestAll.Controls.Add(this.bkRestoreAll);
            this.gbRestAll.Location = new System.Drawing.Point(6, 360);
            this.gbRestAll.Name = "gbRestAll";
            this.gbRestAll.Size = new System.Drawing.Size(355, 74);
            this.gbRestAll.TabIndex = 5;
            this.gbRestAll.TabStop = false;
            this.gbRestAll.Text = "Restore All Factory Defaults:  ";
            // 
            // bkRestoreAll
            // 
            this.bkRestoreAll.Location = new System.Drawing.Point(242, 45);
            this.bkRestoreAll.Name = "bkRestoreAll";
            this.bkRestoreAll.Size = new System.Drawing.Size(107, 23);
            this.bkRestoreAll.TabIndex = 0;
            this.bkRestoreAll.Text = "Restore";
            this.bkRestoreAll.UseVisualStyleBackColor = true;
            this.bkRestoreAll.Click += new System.EventHandler(this.bkRestoreAll_Click);
            // 
            // gbDegauss
            // 
            this.gbDegauss.Controls.Add(this.Label6);
            this.gbDegauss.Controls.Add(this.bkDegauss);
            this.gbDegauss.Location = new System.Drawing.Point(369, 280);
            this.gbDegauss.Name = "gbDegauss";
            this.gbDegauss.Size = new System.Drawing.Size(355, 74);
            this.gbDegauss.TabIndex = 4;
            this.gbDegauss.TabStop = false;
            this.gbDegauss.Text = "Degauss: ";
            // 
            // Label6
            // 
            this.Label6.AutoSize = true;
            this.Label6.ForeColor = System.Drawing.Color.Crimson;
            this.Label6.Location = new System.Drawing.Point(6, 32);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(110, 13);
            this.Label6.TabIndex = 2;
            this.Label6.Text = "Only for CRT monitors";
            // 
            // bkDegauss
            // 
            this.bkDegauss.Location = new System.Drawing.Point(242, 45);
            this.bkDegauss.Name = "bkDegauss";
            this.bkDegauss.Size = new System.Drawing.Size(107, 23);
            this.bkDegauss.TabIndex = 1;
            this.bkDegauss.Text = "Degauss";
            this.bkDegauss.UseVisualStyleBackColor = true;
            this.bkDegauss.Click += new System.EventHandler(this.bkDegauss_Click);
            // 
            // gbTech
            // 
            this.gbTech.Controls.Add(this.lbTech);
            this.gbTech.Controls.Add(this.bkGetTech);
            this.gbTech.Location = new System.Drawing.Point(6, 280);
            this.gbTech.Name = "gbTech";
            this.gbTech.Size = new System.Drawing.Size(355, 74);
            this.gbTech.TabIndex = 3;
            this.gbTech.TabStop = false;
            this.gbTech.Text = "Dsiplay Technology: ";
            // 
            // lbTech
            // 
            this.lbTech.AutoSize = true;
            this.lbTech.Location = new System.Drawing.Point(6, 32);
            this.lbTech.Name = "lbTech";
            this.lbTech.Size = new System.Drawing.Size(16, 13);
            this.lbTech.TabIndex = 1;
            this.lbTech.Text = "---";
            // 
            // bkGetTech
            // 
            this.bkGetTech.Location = new System.Drawing.Point(242, 45);
            this.bkGetTech.Name = "bkGetTech";
            this.bkGetTech.Size = new System.Drawing.Size(107, 23);
            this.bkGetTech.TabIndex = 0;
            this.bkGetTech.Text = "Get";
            this.bkGetTech.UseVisualStyleBackColor = true;
            this.bkGetTech.Click += new System.EventHandler(this.bkGetTech_Click);
            // 
            // gbCaps
            // 
            this.gbCaps.Controls.Add(this.mmCapabilites);
            this.gbCaps.Controls.Add(this.Label4);
            this.gbCaps.Controls.Add(this.bkGetCaps);
            this.gbCaps.Location = new System.Drawing.Point(6, 187);
            this.gbCaps.Name = "gbCaps";
            this.gbCaps.Size = new System.Drawing.Size(718, 87);
            this.gbCaps.TabIndex = 2;
            this.gbCaps.TabStop = false;
            this.gbCaps.Text = "Capabilites: ";
            // 
            // mmCapabilites
            // 
            this.mmCapabilites.BackColor = System.Drawing.SystemColors.Window;
            this.mmCapabilites.Location = new System.Drawing.Point(127, 19);
            this.mmCapabilites.Multiline = true;
            this.mmCapabilites.Name = "mmCapabilites";
            this.mmCapabilites.ReadOnly = true;
            this.mmCapabilites.Size = new System.Drawing.Size(576, 56);
            this.mmCapabilites.TabIndex = 5;
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Location = new System.Drawing.Point(11, 19);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(91, 13);
            this.Label4.TabIndex = 4;
            this.Label4.Text = "Capabilites String:";
            // 
            // bkGetCaps
            // 
            this.bkGetCaps.Location = new System.Drawing.Point(6, 52);
            this.bkGetCaps.Name = "bkGetCaps";
            this.bkGetCaps.Size = new System.Drawing.Size(75, 23);
            this.bkGetCaps.TabIndex = 2;
            this.bkGetCaps.Text = "Get";
            this.bkGetCaps.UseVisualStyleBackColor = true;
            this.bkGetCaps.Click += new System.EventHandler(this.bkGetCaps_Click);
            // 
            // gbEDID
            // 
            this.gbEDID.Controls.Add(this.Label2);
            this.gbEDID.Controls.Add(this.bkParseEDID);
            this.gbEDID.Controls.Add(this.bkGetEDID);
            this.gbEDID.Controls.Add(this.lbEDID);
            this.gbEDID.Location = new System.Drawing.Point(6, 17);
            this.gbEDID.Name = "gbEDID";
            this.gbEDID.Size = new System.Drawing.Size(718, 164);
            this.gbEDID.TabIndex = 1;
            this.gbEDID.TabStop = false;
            this.gbEDID.Text = "EDID: ";
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(11, 19);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(60, 13);
            this.Label2.TabIndex = 3;
            this.Label2.Text = "EDID data:";
            // 
            // bkParseEDID
            // 
            this.bkParseEDID.Location = new System.Drawing.Point(6, 130);
            this.bkParseEDID.Name = "bkParseEDID";
            this.bkParseEDID.Size = new System.Drawing.Size(75, 23);
            this.bkParseEDID.TabIndex = 2;
            this.bkParseEDID.Text = "Parse";
            this.bkParseEDID.UseVisualStyleBackColor = true;
            this.bkParseEDID.Click += new System.EventHandler(this.bkParseEDID_Click);
            // 
            // bkGetEDID
            // 
            this.bkGetEDID.Location = new System.Drawing.Point(6, 101);
            this.bkGetEDID.Name = "bkGetEDID";
            this.bkGetEDID.Size = new System.Drawing.Size(75, 23);
            this.bkGetEDID.TabIndex = 1;
            this.bkGetEDID.Text = "Get";
            this.bkGetEDID.UseVisualStyleBackColor = true;
            this.bkGetEDID.Click += new System.EventHandler(this.bkGetEDID_Click);
            // 
            // lbEDID
            // 
            this.lbEDID.FormattingEnabled = true;
            this.lbEDID.Location = new System.Drawing.Point(127, 19);
            this.lbEDID.Name = "lbEDID";
            this.lbEDID.Size = new System.Drawing.Size(576, 134);
            this.lbEDID.TabIndex = 0;
            // 
            // ts2
            // 
            this.ts2.Controls.Add(this.gbHeight);
            this.ts2.Controls.Add(this.gbWidth);
            this.ts2.Controls.Add(this.gbPosY);
            this.ts2.Controls.Add(this.gbPosX);
            this.ts2.Controls.Add(this.gbBlueGain);
            this.ts2.Controls.Add(this.gbGreenGain);
            this.ts2.Controls.Add(this.gbRedGain);
            this.ts2.Controls.Add(this.gbContrast);
            this.ts2.Controls.Add(this.gbBrightness);
            this.ts2.Location = new System.Drawing.Point(4, 22);
            this.ts2.Name = "ts2";
            this.ts2.Padding = new System.Windows.Forms.Padding(3);
            this.ts2.Size = new System.Drawing.Size(731, 526);
            this.ts2.TabIndex = 1;
            this.ts2.Text = "Settings2";
            this.ts2.UseVisualStyleBackColor = true;
            // 
            // gbHeight
            // 
            this.gbHeight.Controls.Add(this.lbHeightMax);
            this.gbHeight.Controls.Add(this.lbHeightCur);
            this.gbHeight.Controls.Add(this.tbHeight);
            this.gbHeight.Controls.Add(this.Label12);
            this.gbHeight.Controls.Add(this.Label13);
            this.gbHeight.Location = new System.Drawing.Point(369, 236);
            this.gbHeight.Name = "gbHeight";
            this.gbHeight.Size = new System.Drawing.Size(354, 67);
            this.gbHeight.TabIndex = 8;
            this.gbHeight.TabStop = false;
            this.gbHeight.Text = "Display Area Height: ";
            // 
            // lbHeightMax
            // 
            this.lbHeightMax.AutoSize = true;
            this.lbHeightMax.ForeColor = System.Drawing.Color.Maroon;
            this.lbHeightMax.Location = new System.Drawing.Point(96, 42);
            this.lbHeightMax.Name = "lbHeightMax";
            this.lbHeightMax.Size = new System.Drawing.Size(16, 13);
            this.lbHeightMax.TabIndex = 4;
            this.lbHeightMax.Text = "---";
            // 
            // lbHeightCur
            // 
            this.lbHeightCur.AutoSize = true;
            this.lbHeightCur.ForeColor = System.Drawing.Color.Maroon;
            this.lbHeightCur.Location = new System.Drawing.Point(96, 21);
            this.lbHeightCur.Name = "lbHeightCur";
            this.lbHeightCur.Size = new System.Drawing.Size(16, 13);
            this.lbHeightCur.TabIndex = 3;
            this.lbHeightCur.Text = "---";
            // 
            // tbHeight
            // 
            this.tbHeight.Location = new System.Drawing.Point(156, 16);
            this.tbHeight.Maximum = 100;
            this.tbHeight.Name = "tbHeight";
            this.tbHeight.Size = new System.Drawing.Size(192, 45);
            this.tbHeight.TabIndex = 2;
            this.tbHeight.ValueChanged += new System.EventHandler(this.tbHeight_ValueChanged);
            // 
            // Label12
            // 
            this.Label12.AutoSize = true;
            this.Label12.Location = new System.Drawing.Point(16, 42);
            this.Label12.Name = "Label12";
            this.Label12.Size = new System.Drawing.Size(59, 13);
            this.Label12.TabIndex = 1;
            this.Label12.Text = "Max value:";
            // 
            // Label13
            // 
            this.Label13.AutoSize = true;
            this.Label13.Location = new System.Drawing.Point(16, 21);
            this.Label13.Name = "Label13";
            this.Label13.Size = new System.Drawing.Size(74, 13);
            this.Label13.TabIndex = 0;
            this.Label13.Text = "Current Value:";
            // 
            // gbWidth
            // 
            this.gbWidth.Controls.Add(this.lbWidthMax);
            this.gbWidth.Controls.Add(this.lbWidthCur);
            this.gbWidth.Controls.Add(this.tbWidth);
            this.gbWidth.Controls.Add(this.Label20);
            this.gbWidth.Controls.Add(this.Label21);
            this.gbWidth.Location = new System.Drawing.Point(369, 163);
            this.gbWidth.Name = "gbWidth";
            this.gbWidth.Size = new System.Drawing.Size(354, 67);
            this.gbWidth.TabIndex = 7;
            this.gbWidth.TabStop = false;
            this.gbWidth.Text = "Display Area Width: ";
            // 
            // lbWidthMax
            // 
            this.lbWidthMax.AutoSize = true;
            this.lbWidthMax.ForeColor = System.Drawing.Color.Maroon;
            this.lbWidthMax.Location = new System.Drawing.Point(96, 42);
            this.lbWidthMax.Name = "lbWidthMax";
            this.lbWidthMax.Size = new System.Drawing.Size(16, 13);
            this.lbWidthMax.TabIndex = 4;
            this.lbWidthMax.Text = "---";
            // 
            // lbWidthCur
            // 
            this.lbWidthCur.AutoSize = true;
            this.lbWidthCur.ForeColor = System.Drawing.Color.Maroon;
            this.lbWidthCur.Location = new System.Drawing.Point(96, 21);
            this.lbWidthCur.Name = "lbWidthCur";
            this.lbWidthCur.Size = new System.Drawing.Size(16, 13);
            this.lbWidthCur.TabIndex = 3;
            this.lbWidthCur.Text = "---";
            // 
            // tbWidth
            // 
            this.tbWidth.Location = new System.Drawing.Point(156, 16);
            this.tbWidth.Maximum = 100;
            this.tbWidth.Name = "tbWidth";
            this.tbWidth.Size = new System.Drawing.Size(192, 45);
            this.tbWidth.TabIndex = 2;
            this.tbWidth.ValueChanged += new System.EventHandler(this.tbWidth_ValueChanged);
            // 
            // Label20
            // 
            this.Label20.AutoSize = true;
            this.Label20.Location = new System.Drawing.Point(16, 42);
            this.Label20.Name = "Label20";
            this.Label20.Size = new System.Drawing.Size(59, 13);
            this.Label20.TabIndex = 1;
            this.Label20.Text = "Max value:";
            // 
            // gbRedGain
            // 
            this.gbRedGain.Controls.Add(this.lbRedGainMax);
            this.gbRedGain.Controls.Add(this.lbRedGainCur);
            this.gbRedGain.Controls.Add(this.tbRedGain);
            this.gbRedGain.Controls.Add(this.Label14);
            this.gbRedGain.Controls.Add(this.Label15);
            this.gbRedGain.Location = new System.Drawing.Point(6, 163);
            this.gbRedGain.Name = "gbRedGain";
            this.gbRedGain.Size = new System.Drawing.Size(354, 67);
            this.gbRedGain.TabIndex = 2;
            this.gbRedGain.TabStop = false;
            this.gbRedGain.Text = "Red Video Gain: ";
            // 
            // lbRedGainMax
            // 
            this.lbRedGainMax.AutoSize = true;
            this.lbRedGainMax.ForeColor = System.Drawing.Color.Maroon;
            this.lbRedGainMax.Location = new System.Drawing.Point(96, 42);
            this.lbRedGainMax.Name = "lbRedGainMax";
            this.lbRedGainMax.Size = new System.Drawing.Size(16, 13);
            this.lbRedGainMax.TabIndex = 4;
            this.lbRedGainMax.Text = "---";
            // 
            // lbRedGainCur
            // 
            this.lbRedGainCur.AutoSize = true;
            this.lbRedGainCur.ForeColor = System.Drawing.Color.Maroon;
            this.lbRedGainCur.Location = new System.Drawing.Point(96, 21);
            this.lbRedGainCur.Name = "lbRedGainCur";
            this.lbRedGainCur.Size = new System.Drawing.Size(16, 13);
            this.lbRedGainCur.TabIndex = 3;
            this.lbRedGainCur.Text = "---";
            // 
            // tbRedGain
            // 
            this.tbRedGain.Location = new System.Drawing.Point(156, 16);
            this.tbRedGain.Maximum = 100;
            this.tbRedGain.Name = "tbRedGain";
            this.tbRedGain.Size = new System.Drawing.Size(192, 45);
            this.tbRedGain.TabIndex = 2;
            this.tbRedGain.ValueChanged += new System.EventHandler(this.tbRedGain_ValueChanged);
            // 
            // Label14
            // 
            this.Label14.AutoSize = true;
            this.Label14.Location = new System.Drawing.Point(16, 42);
            this.Label14.Name = "Label14";
            this.Label14.Size = new System.Drawing.Size(59, 13);
            this.Label14.TabIndex = 1;
            this.Label14.Text = "Max value:";
            // 
            // Label15
            // 
            this.Label15.AutoSize = true;
            this.Label15.Location = new System.Drawing.Point(16, 21);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(74, 13);
            this.Label15.TabIndex = 0;
            this.Label15.Text = "Current Value:";
            // 
            // gbContrast
            // 
            this.gbContrast.Controls.Add(this.lbContrastMax);
            this.gbContrast.Controls.Add(this.lbContrastCur);
            this.gbContrast.Controls.Add(this.tbContrast);
            this.gbContrast.Controls.Add(this.Label10);
            this.gbContrast.Controls.Add(this.Label11);
            this.gbContrast.Location = new System.Drawing.Point(6, 90);
            this.gbContrast.Name = "gbContrast";
            this.gbContrast.Size = new System.Drawing.Size(354, 67);
            this.gbContrast.TabIndex = 1;
            this.gbContrast.TabStop = false;
            this.gbContrast.Text = "Contrast: ";
            // 
            // lbContrastMax
            // 
            this.lbContrastMax.AutoSize = true;
            this.lbContrastMax.ForeColor = System.Drawing.Color.Maroon;
            this.lbContrastMax.Location = new System.Drawing.Point(96, 42);
            this.lbContrastMax.Name = "lbContrastMax";
            this.lbContrastMax.Size = new System.Drawing.Size(16, 13);
            this.lbContrastMax.TabIndex = 4;
            this.lbContrastMax.Text = "---";
            // 
            // lbContrastCur
            // 
            this.lbContrastCur.AutoSize = true;
            this.lbContrastCur.ForeColor = System.Drawing.Color.Maroon;
            this.lbContrastCur.Location = new System.Drawing.Point(96, 21);
            this.lbContrastCur.Name = "lbContrastCur";
            this.lbContrastCur.Size = new System.Drawing.Size(16, 13);
            this.lbContrastCur.TabIndex = 3;
            this.lbContrastCur.Text = "---";
            // 
            // Label10
            // 
            this.Label10.AutoSize = true;
            this.Label10.Location = new System.Drawing.Point(16, 42);
            this.Label10.Name = "Label10";
            this.Label10.Size = new System.Drawing.Size(59, 13);
            this.Label10.TabIndex = 1;
            this.Label10.Text = "Max value:";
            // 
            // Label11
            // 
            this.Label11.AutoSize = true;
            this.Label11.Location = new System.Drawing.Point(16, 21);
            this.Label11.Name = "Label11";
            this.Label11.Size = new System.Drawing.Size(74, 13);
            this.Label11.TabIndex = 0;
            this.Label11.Text = "Current Value:";
            // 
            // gbBrightness
            // 
            this.gbBrightness.Controls.Add(this.lbBrightMax);
            this.gbBrightness.Controls.Add(this.lbBrightCur);
            this.gbBrightness.Controls.Add(this.tbBrightness);
            this.gbBrightness.Controls.Add(this.Label7);
            this.gbBrightness.Controls.Add(this.Label5);
            this.gbBrightness.Location = new System.Drawing.Point(6, 17);
            this.gbBrightness.Name = "gbBrightness";
            this.gbBrightness.Size = new System.Drawing.Size(354, 67);
            this.gbBrightness.TabIndex = 0;
            this.gbBrightness.TabStop = false;
            this.gbBrightness.Text = "Brightness: ";
            // 
            // Label5
            // 
            this.Label5.AutoSize = true;
            this.Label5.Location = new System.Drawing.Point(16, 21);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(74, 13);
            this.Label5.TabIndex = 0;
            this.Label5.Text = "Current Value:";
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(11, 82);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(77, 13);
            this.Label3.TabIndex = 11;
            this.Label3.Text = "Select Device:";
            // 
            // lbVer
            // 
            this.lbVer.AutoSize = true;
            this.lbVer.Location = new System.Drawing.Point(162, 47);
            this.lbVer.Name = "lbVer";
            this.lbVer.Size = new System.Drawing.Size(16, 13);
            this.lbVer.TabIndex = 9;
            this.lbVer.Text = "---";
            // 
            // FileToolStripMenuItem
            // 
            this.FileToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.RefreshToolStripMenuItem,
            this.ToolStripMenuItem1,
            this.ExitToolStripMenuItem});
            this.FileToolStripMenuItem.Name = "FileToolStripMenuItem";
            this.FileToolStripMenuItem.Size = new System.Drawing.Size(35, 20);
            this.FileToolStripMenuItem.Text = "File";
            // 
            // RefreshToolStripMenuItem
            // 
            this.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem";
            this.RefreshToolStripMenuItem.Size = new System.Drawing.Size(123, 22);
            this.RefreshToolStripMenuItem.Text = "Refresh";
            this.RefreshToolStripMenuItem.Click += new System.EventHandler(this.RefreshToolStripMenuItem_Click);
            // 
            // ToolStripMenuItem1
            // 
            this.ToolStripMenuItem1.Name = "ToolStripMenuItem1";
            this.ToolStripMenuItem1.Size = new System.Drawing.Size(120, 6);
            // 
            // ExitToolStripMenuItem
            // 
            this.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem";
            this.ExitToolStripMenuItem.Size = new System.Drawing.Size(123, 22);
            this.ExitToolStripMenuItem.Text = "Exit";
            this.ExitToolStripMenuItem.Click += new System.EventHandler(this.ExitToolStripMenuItem_Click);
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(11, 47);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(145, 13);
            this.Label1.TabIndex = 8;
            this.Label1.Text = "WinI2C/DDC Library Version:";
            // 
            // MenuStrip1
            // 
            this.MenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.FileToolStripMenuItem,
            this.HelpToolStripMenuItem});
            this.MenuStrip1.Location = new System.Drawing.Point(0, 0);
            this.MenuStrip1.Name = "MenuStrip1";
            this.MenuStrip1.Size = new System.Drawing.Size(737, 24);
            this.MenuStrip1.TabIndex = 10;
            this.MenuStrip1.Text = "MenuStrip1";
            // 
            // HelpToolStripMenuItem
            // 
            this.HelpToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.HomePageToolStripMenuItem});
            this.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem";
            this.HelpToolStripMenuItem.Size = new System.Drawing.Size(40, 20);
            this.HelpToolStripMenuItem.Text = "Help";
            // 
            // HomePageToolStripMenuItem
            // 
            this.HomePageToolStripMenuItem.Name = "HomePageToolStripMenuItem";
            this.HomePageToolStripMenuItem.Size = new System.Drawing.Size(152, 22);
            this.HomePageToolStripMenuItem.Text = "Home Page";
            this.HomePageToolStripMenuItem.Click += new System.EventHandler(this.HomePageToolStripMenuItem_Click);
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(737, 676);
            this.Controls.Add(this.bkRefresh);
            this.Controls.Add(this.cbDevices);
            this.Controls.Add(this.bkOptions);
            this.Controls.Add(this.pc);
            this.Controls.Add(this.Label3);
            this.Controls.Add(this.lbVer);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.MenuStrip1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "Form1";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "WinI2C/DDC C# VS2005 Advanced Sample Application";
            this.Load += new System.EventHandler(this.Form1_Load);
            this.gbBlueGain.ResumeLayout(false);
            this.gbBlueGain.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbBlueGain)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbPosX)).EndInit();
            this.gbGreenGain.ResumeLayout(false);
            this.gbGreenGain.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbGreenGain)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbBrightness)).EndInit();
            this.gbPosY.ResumeLayout(false);
            this.gbPosY.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbPosY)).EndInit();
            this.gbPosX.ResumeLayout(false);
            this.gbPosX.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbContrast)).EndInit();
            this.pc.ResumeLayout(false);
            this.ts1.ResumeLayout(false);
            this.grPower.ResumeLayout(false);
            this.gbSave.ResumeLayout(false);
            this.gbRestColor.ResumeLayout(false);
            this.gbRestAll.ResumeLayout(false);
            this.gbDegauss.ResumeLayout(false);
            this.gbDegauss.PerformLayout();
            this.gbTech.ResumeLayout(false);
            this.gbTech.PerformLayout();
            this.gbCaps.ResumeLayout(false);
            this.gbCaps.PerformLayout();
            this.gbEDID.ResumeLayout(false);
            this.gbEDID.PerformLayout();
            this.ts2.ResumeLayout(false);
            this.gbHeight.ResumeLayout(false);
            this.gbHeight.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbHeight)).EndInit();
            this.gbWidth.ResumeLayout(false);
            this.gbWidth.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbWidth)).EndInit();
            this.gbRedGain.ResumeLayout(false);
            this.gbRedGain.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbRedGain)).EndInit();
            this.gbContrast.ResumeLayout(false);
            this.gbContrast.PerformLayout();
            this.gbBrightness.ResumeLayout(false);
            this.gbBrightness.PerformLayout();
            this.MenuStrip1.ResumeLayout(false);
            this.MenuStrip1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
