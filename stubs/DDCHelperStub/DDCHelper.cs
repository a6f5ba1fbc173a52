// Stand-in for the native DDC/CI helper library and for the monitors on its I2C buses, which
// need Windows, a driver and real monitors. It reads its monitors from monitors.txt beside the
// assembly and answers every IWinI2CDDC call on them; WinI2CDDCClass forwards each call here.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;

namespace DDCHelperStub
{
	public class DDCHelper
	{
		private const int ERROR_CANNOTINSTALLDRIVER = 0x70000001;
		private const int ERROR_CANNOTOPENDRIVER = 0x70000006;
		private const int ERROR_DRIVERNOTOPENED = 0x70000007;
		private const int ERROR_INVALIDPARAMETER = 0x70000010;
		private const int ERROR_I2CREAD = 0x70000011;
		private const int ERROR_I2CWRITE = 0x70000012;
		private const int ERROR_INVALIDEDID = 0x70000013;
		private const int ERROR_INVALIDI2CADDRESS = 0x70000014;
		private const int ERROR_NOMOREDEVICES = 0x70000016;
		private const int ERROR_ENUMNOTSTARTED = 0x70000017;
		private const int ERROR_INVALIDDEVICE = 0x70000018;
		private const int ERROR_SMALLBUFFER = 0x70000019;
		private const int ERROR_COMMANDCODE = 0x7000001A;
		private const int ERROR_UNKNOWNOPTION = 0x7000001D;
		private const int ERROR_DATANOTFOUND = 0x7000001E;

		private class Monitor
		{
			public byte[] Edid;
			public string Caps;
			public Dictionary<int, int[]> Vcp = new Dictionary<int, int[]>();
			public Dictionary<int, int[]> Factory = new Dictionary<int, int[]>();
			public Dictionary<int, int[]> Allowed = new Dictionary<int, int[]>();
			public HashSet<int> Commands = new HashSet<int>();
			public int Sda = 1, Scl = 1;
			public byte[] LastReply;
		}

		private static readonly int[][] OptionRanges = { new[] { 1, 5 }, new[] { 1000, 100000 }, new[] { 1, 10000 }, new[] { 0, 1 } };
		/// <summary>
		/// These values are only stored and range-checked here. No other call reads them, so
		/// frequency, timeout, comm logic and raw bus change nothing in this stub.
		/// </summary>
		private readonly int[] options = { 1, 20000, 2500, 0 };
		private List<Monitor> monitors;
		private int enumNext;
		private string logPath;

		public int GetLibraryVersion()
		{
			Version v = typeof(DDCHelper).Assembly.GetName().Version;
			return v.Major * 100 + v.Minor;
		}

		public int EnableLog(string LogPath, int RemoveOld)
		{
			if (RemoveOld != 0) File.WriteAllText(LogPath, "");
			logPath = LogPath;
			return 0;
		}

		public int DisableLog()
		{
			logPath = null;
			return 0;
		}

		public int GetLibraryOption(int OptionIndex)
		{
			return OptionIndex >= 0 && OptionIndex < options.Length ? options[OptionIndex] : ERROR_UNKNOWNOPTION;
		}

		public int SetLibraryOption(int OptionIndex, int NewValue)
		{
			if (OptionIndex < 0 || OptionIndex >= options.Length) return ERROR_UNKNOWNOPTION;
			if (NewValue < OptionRanges[OptionIndex][0] || NewValue > OptionRanges[OptionIndex][1]) return ERROR_INVALIDPARAMETER;
			options[OptionIndex] = NewValue;
			return 0;
		}

		/// <summary>
		/// This stub installs nothing: it only checks that the folder exists and ignores AutoStart,
		/// whereas the library installs its I2C driver here.
		/// </summary>
		public int InstallDriver(string FolderPath, int AutoStart)
		{
			return Directory.Exists(FolderPath) ? 0 : ERROR_CANNOTINSTALLDRIVER;
		}

		/// <summary>
		/// This stub always gives 0 and removes nothing, whereas the library uninstalls its driver
		/// here.
		/// </summary>
		public int UninstallDriver()
		{
			return 0;
		}

		/// <summary>
		/// This stub opens no driver. It reads monitors.txt instead and reports a missing or
		/// unreadable file as ERROR_CANNOTOPENDRIVER.
		/// </summary>
		public int InitDDCHelper()
		{
			string[] lines;
			monitors = null;
			try
			{
				lines = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "monitors.txt"));
			}
			catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException)
			{
				return ERROR_CANNOTOPENDRIVER;
			}
			var list = new List<Monitor>();
			foreach (string raw in lines)
			{
				string line = raw.Trim();
				if (line == "[monitor]") list.Add(new Monitor());
				else if (line.StartsWith("edid=")) list[list.Count - 1].Edid = ParseHex(line.Substring(5));
				else if (line.StartsWith("caps=")) LoadCaps(list[list.Count - 1], line.Substring(5));
				else if (line.StartsWith("vcp="))
				{
					foreach (string item in line.Substring(4).Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries))
					{
						string[] parts = item.Split(':', '/');
						list[list.Count - 1].Factory[Convert.ToInt32(parts[0], 16)] = new[] { int.Parse(parts[1]), int.Parse(parts[2]) };
					}
				}
			}
			foreach (Monitor m in list) Reset(m, m.Factory.Keys);
			monitors = list;
			enumNext = 0;
			return 0;
		}

		public int DeinitDDCHelper()
		{
			monitors = null;
			return 0;
		}

		public int EnumGetFirst(out int Device)
		{
			enumNext = 1;
			return EnumGetNext(out Device);
		}

		public int EnumGetNext(out int Device)
		{
			Device = 0;
			if (monitors == null) return ERROR_DRIVERNOTOPENED;
			if (enumNext == 0) return ERROR_ENUMNOTSTARTED;
			if (enumNext > monitors.Count) return ERROR_NOMOREDEVICES;
			Device = enumNext++;
			return 0;
		}

		public int ReadEDID(int Device, out object EDID)
		{
			EDID = null;
			int res = Find(Device, out Monitor m);
			if (res == 0) EDID = (byte[])m.Edid.Clone();
			return res;
		}

		public int ReadEDID256(int Device, out object EDID)
		{
			EDID = null;
			int res = Find(Device, out Monitor m);
			if (res == 0) EDID = Eeprom(m);
			return res;
		}

		public int TestAddr(int Device, int Addr)
		{
			int res = Find(Device, out Monitor m);
			if (res != 0) return res;
			return Addr == 0xA0 || Addr == 0x6E ? 0 : ERROR_INVALIDI2CADDRESS;
		}

		public int GetCIValue(int Device, int Command, out int CurrentValue, out int MaxValue)
		{
			CurrentValue = 0;
			MaxValue = 0;
			int res = Supported(Device, Command, out Monitor m);
			if (res != 0) return res;
			CurrentValue = m.Vcp[Command][0];
			MaxValue = m.Vcp[Command][1];
			return 0;
		}

		/// <summary>
		/// Degauss (01), restore factory defaults (04) and restore colour defaults (08) are VCP
		/// writes like any other; the rest store a value within 0..maximum and the caps' list.
		/// </summary>
		public int SetCIValue(int Device, int Command, int NewValue)
		{
			int res = Supported(Device, Command, out Monitor m);
			if (res != 0) return res;
			if (Command == 0x04) Reset(m, m.Factory.Keys);
			else if (Command == 0x08) Reset(m, new[] { 0x16, 0x18, 0x1A });
			else if (Command != 0x01)
			{
				if (NewValue < 0 || NewValue > m.Vcp[Command][1]) return ERROR_INVALIDPARAMETER;
				if (m.Allowed.TryGetValue(Command, out int[] allowed) && !allowed.Contains(NewValue)) return ERROR_INVALIDPARAMETER;
				m.Vcp[Command][0] = NewValue;
			}
			return 0;
		}

		/// <summary>
		/// Flags is ignored, and only address A0, the EDID EEPROM, can be read in this stub.
		/// </summary>
		public int ReadI2CBuf(int Device, int Addr, out object DataBuffer, int DataLength, int Flags)
		{
			DataBuffer = null;
			int res = Find(Device, out Monitor m);
			if (res != 0) return res;
			if (Addr != 0xA0) return ERROR_I2CREAD;
			if (DataLength < 0 || DataLength > 256) return ERROR_INVALIDPARAMETER;
			DataBuffer = Eeprom(m).Take(DataLength).ToArray();
			return 0;
		}

		/// <summary>
		/// This stub writes nothing: once the device is found it always gives ERROR_I2CWRITE,
		/// ignoring the address, buffer, length and flags.
		/// </summary>
		public int WriteI2CBuf(int Device, int Addr, ref object DataBuffer, int DataLength, int Flags)
		{
			int res = Find(Device, out Monitor m);
			return res != 0 ? res : ERROR_I2CWRITE;
		}

		public int DDCCIRead(int Device, out object DataBuffer, ref int DataLength)
		{
			DataBuffer = null;
			int res = Find(Device, out Monitor m);
			if (res != 0) return res;
			if (m.LastReply == null) return ERROR_I2CREAD;
			DataLength = Math.Min(Math.Max(DataLength, 0), m.LastReply.Length);
			DataBuffer = m.LastReply.Take(DataLength).ToArray();
			return 0;
		}

		/// <summary>
		/// Takes a Get VCP request (01 code), a Set VCP request (03 code high low) or a save (0C).
		/// </summary>
		public int DDCCIWrite(int Device, ref object DataBuffer, int DataLength)
		{
			int res = Find(Device, out Monitor m);
			if (res != 0) return res;
			byte[] d = DataBuffer as byte[];
			if (d == null || DataLength < 1 || DataLength > d.Length) return ERROR_INVALIDPARAMETER;
			if (d[0] == 0x01 && DataLength >= 2)
			{
				res = GetCIValue(Device, d[1], out int cur, out int max);
				m.LastReply = new byte[] { 0x02, (byte)(res == 0 ? 0 : 1), d[1], 0, (byte)(max >> 8), (byte)max, (byte)(cur >> 8), (byte)cur };
				return res == ERROR_COMMANDCODE ? 0 : res;
			}
			if (d[0] == 0x03 && DataLength >= 4) return SetCIValue(Device, d[1], (d[2] << 8) | d[3]);
			if (d[0] == 0x0C) return SaveCurrentMonitorSettings(Device);
			return ERROR_INVALIDPARAMETER;
		}

		public int GetSDA(int Device)
		{
			int res = Find(Device, out Monitor m);
			return res != 0 ? res : m.Sda;
		}

		public int SetSDA(int Device, int NewState)
		{
			int res = Find(Device, out Monitor m);
			if (res == 0) m.Sda = NewState != 0 ? 1 : 0;
			return res;
		}

		public int GetSCL(int Device)
		{
			int res = Find(Device, out Monitor m);
			return res != 0 ? res : m.Scl;
		}

		public int SetSCL(int Device, int NewState)
		{
			int res = Find(Device, out Monitor m);
			if (res == 0) m.Scl = NewState != 0 ? 1 : 0;
			return res;
		}

		public int GetMonitorCapabilitesStr(int Device, ref string CapString, int MaxStrLen)
		{
			int res = Find(Device, out Monitor m);
			if (res != 0) return res;
			if (m.Caps.Length > MaxStrLen) return ERROR_SMALLBUFFER;
			CapString = m.Caps;
			return 0;
		}

		public int GetMonitorCapabilitesStrLen(int Device)
		{
			int res = Find(Device, out Monitor m);
			return res != 0 ? res : m.Caps.Length;
		}

		public int DegaussMonitor(int Device)
		{
			return SetCIValue(Device, 0x01, 1);
		}

		public int GetMonitorBrightness(int Device, out int MinBrightness, out int CurBrightness, out int MaxBrightness)
		{
			MinBrightness = 0;
			return GetCIValue(Device, 0x10, out CurBrightness, out MaxBrightness);
		}

		public int SetMonitorBrightness(int Device, int NewBrightness)
		{
			return SetCIValue(Device, 0x10, NewBrightness);
		}

		public int GetMonitorContrast(int Device, out int MinContrast, out int CurContrast, out int MaxContrast)
		{
			MinContrast = 0;
			return GetCIValue(Device, 0x12, out CurContrast, out MaxContrast);
		}

		public int SetMonitorContrast(int Device, int NewContrast)
		{
			return SetCIValue(Device, 0x12, NewContrast);
		}

		public int GetMonitorDisplayAreaPosition(int Device, int PosType, out int MinPosition, out int CurPosition, out int MaxPosition)
		{
			MinPosition = 0;
			return GetTyped(Device, PosType, new[] { 0x20, 0x30 }, out CurPosition, out MaxPosition);
		}

		public int SetMonitorDisplayAreaPosition(int Device, int PosType, int NewPosition)
		{
			return SetTyped(Device, PosType, new[] { 0x20, 0x30 }, NewPosition);
		}

		public int GetMonitorDisplayAreaSize(int Device, int SizeType, out int MinSize, out int CurSize, out int MaxSize)
		{
			MinSize = 0;
			return GetTyped(Device, SizeType, new[] { 0x22, 0x32 }, out CurSize, out MaxSize);
		}

		public int SetMonitorDisplayAreaSize(int Device, int SizeType, int NewSize)
		{
			return SetTyped(Device, SizeType, new[] { 0x22, 0x32 }, NewSize);
		}

		public int GetMonitorGain(int Device, int GainType, out int MinGain, out int CurGain, out int MaxGain)
		{
			MinGain = 0;
			return GetTyped(Device, GainType, new[] { 0x16, 0x18, 0x1A }, out CurGain, out MaxGain);
		}

		public int SetMonitorGain(int Device, int GainType, int NewGain)
		{
			return SetTyped(Device, GainType, new[] { 0x16, 0x18, 0x1A }, NewGain);
		}

		public int GetMonitorTechnologyType(int Device)
		{
			int res = GetCIValue(Device, 0xB6, out int cur, out int max);
			return res != 0 ? res : cur;
		}

		public int RestoreMonitorFactoryDefaults(int Device)
		{
			return SetCIValue(Device, 0x04, 1);
		}

		public int RestoreMonitorFactoryColorDefaults(int Device)
		{
			return SetCIValue(Device, 0x08, 1);
		}

		public int SaveCurrentMonitorSettings(int Device)
		{
			int res = Find(Device, out Monitor m);
			if (res != 0) return res;
			return m.Commands.Contains(0x0C) ? 0 : ERROR_COMMANDCODE;
		}

		public int SetMonitorPowerMode(int Device, int NewMode)
		{
			return SetCIValue(Device, 0xD6, NewMode);
		}

		public int WriteLog(string Str)
		{
			if (logPath != null) File.AppendAllText(logPath, Str + Environment.NewLine);
			return 0;
		}

		public int GetEDIDOption(ref object EDID, int OptionIndex, ref string Value, int MaxCount)
		{
			byte[] e = EDID as byte[];
			if (e == null || e.Length < 128 || !e.Take(8).SequenceEqual(new byte[] { 0, 0xFF, 0xFF, 0xFF, 0xFF, 0xFF, 0xFF, 0 })
				|| e.Take(128).Sum(b => b) % 256 != 0)
			{
				return ERROR_INVALIDEDID;
			}
			if (OptionIndex < 1 || OptionIndex > 19) return ERROR_UNKNOWNOPTION;
			string text = EdidOption(e, OptionIndex);
			if (text == null) return ERROR_DATANOTFOUND;
			if (text.Length > MaxCount) return ERROR_SMALLBUFFER;
			Value = text;
			return 0;
		}

		/// <summary>
		/// This stub takes the handle as a device number instead of looking it up as a Windows
		/// monitor handle.
		/// </summary>
		public int GetMonitorFromHMONITOR(int Handle, out int Device)
		{
			Device = 0;
			int res = Find(Handle, out Monitor m);
			if (res == 0) Device = Handle;
			return res;
		}

		/// <summary>
		/// The monitors stand side by side from (0,0) in bus order, each its preferred resolution in
		/// size.
		/// </summary>
		public int GetMonitorFromPixel(int X, int Y, out int Device)
		{
			Device = 0;
			if (monitors == null) return ERROR_DRIVERNOTOPENED;
			int left = 0;
			for (int i = 0; i < monitors.Count; i++)
			{
				int width = int.Parse(EdidOption(monitors[i].Edid, 3));
				if (X >= left && X < left + width && Y >= 0 && Y < int.Parse(EdidOption(monitors[i].Edid, 4)))
				{
					Device = i + 1;
					return 0;
				}
				left += width;
			}
			return ERROR_INVALIDPARAMETER;
		}

		public int GetMonitorPowerMode(int Device, out int Mode)
		{
			return GetCIValue(Device, 0xD6, out Mode, out int max);
		}

		private int Find(int Device, out Monitor m)
		{
			m = null;
			if (monitors == null) return ERROR_DRIVERNOTOPENED;
			if (Device < 1 || Device > monitors.Count) return ERROR_INVALIDDEVICE;
			m = monitors[Device - 1];
			return 0;
		}

		/// <summary>
		/// A VCP code is supported when the caps' vcp(...) list names it.
		/// </summary>
		private int Supported(int Device, int Command, out Monitor m)
		{
			int res = Find(Device, out m);
			if (res != 0) return res;
			return m.Vcp.ContainsKey(Command) ? 0 : ERROR_COMMANDCODE;
		}

		private int GetTyped(int Device, int Type, int[] codes, out int cur, out int max)
		{
			cur = 0;
			max = 0;
			if (Type < 0 || Type >= codes.Length) return ERROR_INVALIDPARAMETER;
			return GetCIValue(Device, codes[Type], out cur, out max);
		}

		private int SetTyped(int Device, int Type, int[] codes, int NewValue)
		{
			if (Type < 0 || Type >= codes.Length) return ERROR_INVALIDPARAMETER;
			return SetCIValue(Device, codes[Type], NewValue);
		}

		private static void Reset(Monitor m, IEnumerable<int> codes)
		{
			foreach (int code in codes)
			{
				if (m.Vcp.ContainsKey(code) && m.Factory.ContainsKey(code)) m.Vcp[code] = (int[])m.Factory[code].Clone();
			}
		}

		/// <summary>
		/// Reads the codes of the caps' vcp(...) list, with the values listed for a code such as
		/// D6(01 04), and the codes of cmds(...).
		/// </summary>
		private static void LoadCaps(Monitor m, string caps)
		{
			m.Caps = caps;
			int cmds = caps.IndexOf("cmds(");
			if (cmds >= 0)
			{
				foreach (string c in caps.Substring(cmds + 5, caps.IndexOf(')', cmds) - cmds - 5).Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries))
				{
					m.Commands.Add(Convert.ToInt32(c, 16));
				}
			}
			int i = caps.IndexOf("vcp(");
			if (i < 0) return;
			i += 4;
			int code = -1;
			while (i < caps.Length && caps[i] != ')')
			{
				if (caps[i] == '(')
				{
					int end = caps.IndexOf(')', i);
					m.Allowed[code] = caps.Substring(i + 1, end - i - 1).Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)
						.Select(v => Convert.ToInt32(v, 16)).ToArray();
					i = end + 1;
				}
				else if (caps[i] == ' ')
				{
					i++;
				}
				else
				{
					int start = i;
					while (i < caps.Length && Uri.IsHexDigit(caps[i])) i++;
					code = Convert.ToInt32(caps.Substring(start, i - start), 16);
					m.Vcp[code] = new[] { 0, 0 };
				}
			}
		}

		private static byte[] Eeprom(Monitor m)
		{
			byte[] e = Enumerable.Repeat((byte)0xFF, 256).ToArray();
			Array.Copy(m.Edid, e, 128);
			return e;
		}

		private static byte[] ParseHex(string hex)
		{
			byte[] b = new byte[hex.Length / 2];
			for (int i = 0; i < b.Length; i++) b[i] = Convert.ToByte(hex.Substring(2 * i, 2), 16);
			return b;
		}

		/// <summary>
		/// The text of one EDID 1.3 option, or null where the EDID lacks it.
		/// </summary>
		private static string EdidOption(byte[] e, int option)
		{
			CultureInfo inv = CultureInfo.InvariantCulture;
			int id = (e[8] << 8) | e[9];
			string manufacturer = new string(new[] { (char)('@' + ((id >> 10) & 31)), (char)('@' + ((id >> 5) & 31)), (char)('@' + (id & 31)) });
			bool timing = e[54] != 0 || e[55] != 0;
			int width = e[56] | ((e[58] >> 4) << 8);
			int height = e[59] | ((e[61] >> 4) << 8);
			byte[] range = Descriptor(e, 0xFD);
			switch (option)
			{
				case 1: return manufacturer + ((e[11] << 8) | e[10]).ToString("X4");
				case 2: return manufacturer;
				case 3: return timing ? width.ToString() : null;
				case 4: return timing ? height.ToString() : null;
				case 5:
					uint serial = BitConverter.ToUInt32(e, 12);
					return DescriptorText(e, 0xFF) ?? (serial != 0 ? serial.ToString() : null);
				case 6: return DescriptorText(e, 0xFC);
				case 7: return range?[7].ToString();
				case 8: return range?[8].ToString();
				case 9: return range?[5].ToString();
				case 10: return range?[6].ToString();
				case 11: return e[23] == 0xFF ? null : ((e[23] + 100) / 100.0).ToString("0.00", inv);
				case 12: return "Week " + e[16] + ", " + (e[17] + 1990);
				case 13: return (e[20] & 0x80) != 0 ? "Digital" : "Analog";
				case 14: return e[21] == 0 ? null : e[21].ToString();
				case 15: return e[22] == 0 ? null : e[22].ToString();
				case 16: return timing && height != 0 ? ((double)width / height).ToString("0.00", inv) : null;
				case 17:
					var modes = new List<string>();
					if ((e[24] & 0x80) != 0) modes.Add("Standby");
					if ((e[24] & 0x40) != 0) modes.Add("Suspend");
					if ((e[24] & 0x20) != 0) modes.Add("Active Off");
					return modes.Count > 0 ? string.Join(", ", modes) : "None";
				case 18: return e[18] + "." + e[19];
				default: return new[] { "Monochrome", "RGB color", "Non-RGB color", "Undefined" }[(e[24] >> 3) & 3];
			}
		}

		private static byte[] Descriptor(byte[] e, int tag)
		{
			for (int i = 54; i < 126; i += 18)
			{
				if (e[i] == 0 && e[i + 1] == 0 && e[i + 3] == tag) return e.Skip(i).Take(18).ToArray();
			}
			return null;
		}

		private static string DescriptorText(byte[] e, int tag)
		{
			byte[] d = Descriptor(e, tag);
			if (d == null) return null;
			return Encoding.ASCII.GetString(d, 5, 13).Split('\n')[0].TrimEnd(' ');
		}
	}
}
