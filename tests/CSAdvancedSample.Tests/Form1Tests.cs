/*
 * Drives Form1 and its option (Form3) and EDID parser (Form2) dialogs through button clicks,
 * slider values, tab choices and device choices. It then checks what the forms show against the
 * two monitors the helper reports, an LCD first and a CRT second. Ui.Start opens a Form1. Ui.Modal
 * runs an action that opens a dialog or message box and either hands the window to a callback or
 * gives a result that the assertions treat as the message text, or null when no message appears.
 * Several tests also call Form1.i2c directly, either to read back what a control wrote or to shut
 * the helper down with DeinitDDCHelper so that the next call fails.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace CSAdvancedSample.Tests
{
	public class Form1Tests
	{
		/// <summary>
		/// The first dump row of each monitor's EDID as lbEDID shows it: the offset, then 16 bytes,
		/// each followed by a space.
		/// </summary>
		const string LcdRow0 = "00: 00 FF FF FF FF FF FF 00 63 3A 2B 1A 00 00 00 00 ";
		const string CrtRow0 = "00: 00 FF FF FF FF FF FF 00 46 53 70 01 00 00 00 00 ";
		const string Form3Numbers = "The I2C bus frequency and timeout must be whole numbers.";
		/// <summary>
		/// The first monitor's caps string. Its vcp(...) list lacks 01, 20, 22, 30 and 32, so
		/// degauss and the position and size controls are unsupported on it. Its cmds(...) list
		/// includes 0C, so save works.
		/// </summary>
		const string LcdCaps = "(prot(monitor)type(lcd)model(XYZ 24 Wide)cmds(01 02 03 07 0C F3)vcp(02 04 08 10 12 16 18 1A B6 D6(01 04))mccs_ver(2.1))";

		/// <summary>
		/// Opens the EDID parser for the selected monitor and checks that it lists all 19 options,
		/// from EDID_PNPID to EDID_DISPLAYTYPE. It returns the value column in option order so
		/// callers can compare it as one array.
		/// </summary>
		static string[] Parse(Form1 f)
		{
			string[] values = null;
			Ui.Modal(() => f.bkParseEDID.PerformClick(), w =>
			{
				Form2 parser = (Form2)w;
				Assert.Equal(19, parser.lv.Items.Count);
				Assert.Equal("EDID_PNPID", parser.lv.Items[0].Text);
				Assert.Equal("EDID_DISPLAYTYPE", parser.lv.Items[18].Text);
				values = parser.lv.Items.Cast<ListViewItem>().Select(r => r.SubItems[1].Text).ToArray();
				parser.bkClose.PerformClick();
			});
			return values;
		}

		[Fact]
		public void StartListsTheMonitorsAndShowsTheFirstOnesEdid()
		{
			using (Form1 f = Ui.Start())
			{
				Assert.Equal("1.0", f.lbVer.Text);
				Assert.Equal(new object[] { "XYZ 24 Wide (XYZ1A2B)", "QRS 17 CRT (QRS0170)" }, f.cbDevices.Items.Cast<object>());
				Assert.Equal(0, f.cbDevices.SelectedIndex);
				// 128 EDID bytes at 16 per row give 8 rows, and the last row starts at offset 70
				// hex.
				Assert.Equal(8, f.lbEDID.Items.Count);
				Assert.Equal(LcdRow0, f.lbEDID.Items[0].ToString());
				Assert.Equal("70: 00 41 31 42 32 43 33 44 34 0A 20 20 20 20 00 BF ", f.lbEDID.Items[7].ToString());
			}
		}

		[Fact]
		public void StartWithoutTheHelperSaysSoAndListsNothing()
		{
			Ui.WithoutMonitors(() =>
			{
				Form1 f = null;
				// Without the monitors file, InitDDCHelper fails with ERROR_CANNOTOPENDRIVER, and
				// Form1 is expected to report it as this message and list no devices.
				Assert.Equal("Cannot open driver, probably driver is not installed or busy by another application.", Ui.Modal(() => f = Ui.Start()));
				Assert.Empty(f.cbDevices.Items);
				f.pc.SelectedIndex = 1;
				Assert.False(f.gbBrightness.Enabled);
				f.Dispose();
			});
		}

		[Fact]
		public void RefreshBuildsTheListAgain()
		{
			using (Form1 f = Ui.Start())
			{
				// Both the button and the menu item are tried, each after moving to the second
				// monitor, to show that a refresh returns to the first.
				foreach (Action refresh in new Action[] { f.bkRefresh.PerformClick, f.RefreshToolStripMenuItem.PerformClick })
				{
					f.cbDevices.SelectedIndex = 1;
					refresh();
					Assert.Equal(2, f.cbDevices.Items.Count);
					Assert.Equal(0, f.cbDevices.SelectedIndex);
					Assert.Equal(LcdRow0, f.lbEDID.Items[0].ToString());
				}
			}
		}

		[Fact]
		public void ChoosingADeviceReloadsTheShownTabAndTheOtherWhenShown()
		{
			using (Form1 f = Ui.Start())
			{
				f.cbDevices.SelectedIndex = 1;
				Assert.Equal(CrtRow0, f.lbEDID.Items[0].ToString());
				// Tab 1 holds the sliders. The brightness of 50 here and 60 below are the two
				// monitors' stored values, reloaded on each device change.
				f.pc.SelectedIndex = 1;
				Assert.Equal("50", f.lbBrightCur.Text);
				f.cbDevices.SelectedIndex = 0;
				Assert.Equal("60", f.lbBrightCur.Text);
				f.pc.SelectedIndex = 0;
				Assert.Equal(LcdRow0, f.lbEDID.Items[0].ToString());
			}
		}

		[Fact]
		public void EdidGetDumpsItAgain()
		{
			using (Form1 f = Ui.Start())
			{
				f.lbEDID.Items.Clear();
				f.bkGetEDID.PerformClick();
				Assert.Equal(8, f.lbEDID.Items.Count);
				Assert.Equal(LcdRow0, f.lbEDID.Items[0].ToString());
				// Deinit clears the helper's monitor list, so the next ReadEDID fails with
				// ERROR_DRIVERNOTOPENED (70000007), and the dump is expected to be left empty.
				Form1.i2c.DeinitDDCHelper();
				Assert.Equal("Error #70000007", Ui.Modal(f.bkGetEDID.PerformClick));
				Assert.Empty(f.lbEDID.Items);
			}
		}

		[Fact]
		public void EdidParseShowsEveryOptionOrADash()
		{
			using (Form1 f = Ui.Start())
			{
				Assert.Equal(new[] { "XYZ1A2B", "XYZ", "1920", "1200", "A1B2C3D4", "XYZ 24 Wide", "30", "81", "56", "76", "2.20", "Week 12, 2010",
					"Digital", "52", "32", "1.60", "Standby, Suspend, Active Off", "1.3", "RGB color" }, Parse(f));
				f.cbDevices.SelectedIndex = 1;
				// The CRT has no serial-number descriptor and its serial field is zero, so option
				// 5 gives ERROR_DATANOTFOUND and the parser shows a dash.
				Assert.Equal(new[] { "QRS0170", "QRS", "1024", "768", "-", "QRS 17 CRT", "30", "70", "50", "120", "2.50", "Week 30, 2001",
					"Analog", "32", "24", "1.33", "Standby, Suspend, Active Off", "1.3", "RGB color" }, Parse(f));
			}
		}

		[Fact]
		public void CapabilitiesGetShowsTheCapsString()
		{
			using (Form1 f = Ui.Start())
			{
				f.bkGetCaps.PerformClick();
				Assert.Equal(LcdCaps, f.mmCapabilites.Text);
			}
		}

		[Fact]
		public void DisplayTechnologyGetNamesIt()
		{
			using (Form1 f = Ui.Start())
			{
				f.bkGetTech.PerformClick();
				Assert.Equal("Thin-film transistor (TFT) display", f.lbTech.Text);
				f.cbDevices.SelectedIndex = 1;
				f.bkGetTech.PerformClick();
				Assert.Equal("Shadow-mask cathode ray tube (CRT)", f.lbTech.Text);
			}
		}

		[Fact]
		public void DegaussWorksOnTheCrtAndIsAnErrorOnTheLcd()
		{
			using (Form1 f = Ui.Start())
			{
				// Degauss writes VCP 01, which LcdCaps does not list, so the LCD gives
				// ERROR_COMMANDCODE (7000001A). A null result means no message box appeared.
				Assert.Equal("Error #7000001A", Ui.Modal(f.bkDegauss.PerformClick));
				f.cbDevices.SelectedIndex = 1;
				Assert.Null(Ui.Modal(f.bkDegauss.PerformClick));
			}
		}

		[Fact]
		public void SaveWorksOnTheLcdAndIsAnErrorOnTheCrt()
		{
			using (Form1 f = Ui.Start())
			{
				// Save needs 0C in the monitor's cmds(...) list, and LcdCaps has it.
				Assert.Null(Ui.Modal(f.bkSave.PerformClick));
				f.cbDevices.SelectedIndex = 1;
				Assert.Equal("Error #7000001A", Ui.Modal(f.bkSave.PerformClick));
			}
		}

		[Fact]
		public void RestoreAllFactoryDefaultsPutsEveryValueBack()
		{
			using (Form1 f = Ui.Start())
			{
				f.pc.SelectedIndex = 1;
				// Moving a slider writes the value at once, so these values are on the monitor
				// before the restore.
				f.tbBrightness.Value = 30;
				f.tbRedGain.Value = 20;
				f.pc.SelectedIndex = 0;
				Assert.Null(Ui.Modal(f.bkRestoreAll.PerformClick));
				// Refresh reloads the values, so the labels show what the restore left rather than
				// what the sliders last held.
				f.bkRefresh.PerformClick();
				f.pc.SelectedIndex = 1;
				Assert.Equal("60", f.lbBrightCur.Text);
				Assert.Equal("50", f.lbRedGainCur.Text);
			}
		}

		[Fact]
		public void RestoreColorFactoryDefaultsPutsOnlyTheGainsBack()
		{
			using (Form1 f = Ui.Start())
			{
				f.pc.SelectedIndex = 1;
				f.tbBrightness.Value = 30;
				f.tbRedGain.Value = 20;
				f.tbBlueGain.Value = 90;
				f.pc.SelectedIndex = 0;
				Assert.Null(Ui.Modal(f.bkRestoreColor.PerformClick));
				f.bkRefresh.PerformClick();
				f.pc.SelectedIndex = 1;
				// Restoring colour defaults resets only VCP 16, 18 and 1A, the three gains.
				// Brightness keeps 30 while both changed gains return to their factory 50.
				Assert.Equal("30", f.lbBrightCur.Text);
				Assert.Equal("50", f.lbRedGainCur.Text);
				Assert.Equal("50", f.lbBlueGainCur.Text);
			}
		}

		[Fact]
		public void StandbyTestTurnsThePowerOffForFiveSeconds()
		{
			using (Form1 f = Ui.Start())
			{
				int during = 0;
				// Samples the power mode 2.5 seconds into the five-second standby, on its own
				// thread so the reading is taken while the click is still running.
				var watch = new Thread(() =>
				{
					Thread.Sleep(2500);
					Form1.i2c.GetMonitorPowerMode(Form1.Displays[0], out during);
				});
				Stopwatch clock = Stopwatch.StartNew();
				Assert.Equal("This test will set standby mode for 5 seconds.", Ui.Modal(() => { watch.Start(); f.bkTest.PerformClick(); }));
				// The whole click, message included, must last at least the five seconds of
				// standby.
				Assert.True(clock.Elapsed >= TimeSpan.FromSeconds(5));
				watch.Join();
				Assert.Equal(Form1.POWER_OFF, during);
				Form1.i2c.GetMonitorPowerMode(Form1.Displays[0], out int after);
				Assert.Equal(Form1.POWER_ON, after);
			}
		}

		[Fact]
		public void Settings2ShowsEachValueAndASliderWritesIt()
		{
			using (Form1 f = Ui.Start())
			{
				f.pc.SelectedIndex = 1;
				Assert.Equal(new[] { "60", "100", "75", "100", "50", "100", "50", "100", "50", "100" }, new[] { f.lbBrightCur, f.lbBrightMax,
					f.lbContrastCur, f.lbContrastMax, f.lbRedGainCur, f.lbRedGainMax, f.lbGreenGainCur, f.lbGreenGainMax, f.lbBlueGainCur, f.lbBlueGainMax }.Select(l => l.Text));
				Assert.Equal(60, f.tbBrightness.Value);
				f.tbBrightness.Value = 30;
				Assert.Equal("30", f.lbBrightCur.Text);
				Form1.i2c.GetMonitorBrightness(Form1.Displays[0], out int min, out int cur, out int max);
				Assert.Equal(30, cur);
			}
		}

		[Fact]
		public void AControlTheMonitorLacksStaysDisabledWithDashes()
		{
			using (Form1 f = Ui.Start())
			{
				f.pc.SelectedIndex = 1;
				// LcdCaps lists none of VCP 20, 30, 22 and 32, so each read gives
				// ERROR_COMMANDCODE and these groups stay disabled with dashes. The CRT supports
				// all four.
				GroupBox[] lacked = { f.gbPosX, f.gbPosY, f.gbWidth, f.gbHeight };
				Label[] current = { f.lbPosXCur, f.lbPosYCur, f.lbWidthCur, f.lbHeightCur };
				Assert.All(lacked, g => Assert.False(g.Enabled));
				Assert.All(current, l => Assert.Equal("---", l.Text));
				f.cbDevices.SelectedIndex = 1;
				Assert.All(lacked, g => Assert.True(g.Enabled));
				Assert.Equal(new[] { "40", "50", "60", "55" }, current.Select(l => l.Text));
				// The CRT's red gain maximum is 255, and the slider still reads 50 after the range
				// change.
				Assert.Equal("255", f.lbRedGainMax.Text);
				Assert.Equal(50, f.tbRedGain.Value);
			}
		}

		[Fact]
		public void ARefusedSliderWriteShowsTheErrorAndKeepsTheValue()
		{
			using (Form1 f = Ui.Start())
			{
				f.pc.SelectedIndex = 1;
				// With the helper shut down, the contrast write fails, and the label keeps the 75
				// read before.
				Form1.i2c.DeinitDDCHelper();
				Assert.Equal("Error #70000007", Ui.Modal(() => f.tbContrast.Value = 10));
				Assert.Equal("75", f.lbContrastCur.Text);
			}
		}

		[Fact]
		public void LibraryOptionsShowsTheOptionsAndOkSetsThemClamped()
		{
			using (Form1 f = Ui.Start())
			{
				// Moves every option away from its default (1, 20000, 2500 and 0) through the
				// helper, so the dialog can be seen to load the current values.
				Form1.i2c.SetLibraryOption(Form3.OPT_COMMLOGIC, 2);
				Form1.i2c.SetLibraryOption(Form3.OPT_I2CFREQ, 30000);
				Form1.i2c.SetLibraryOption(Form3.OPT_I2CTIMEOUT, 500);
				Form1.i2c.SetLibraryOption(Form3.OPT_RAWBUS, 1);
				f.cbDevices.SelectedIndex = 1;
				Ui.Modal(f.bkOptions.PerformClick, w =>
				{
					Form3 o = (Form3)w;
					Assert.True(o.rb2.Checked);
					Assert.Equal("30000", o.edFreq.Text);
					Assert.Equal("500", o.edTimeout.Text);
					Assert.True(o.cbRaw.Checked);
					o.bkDefault.PerformClick();
					Assert.True(o.rb1.Checked);
					Assert.Equal("20000", o.edFreq.Text);
					Assert.Equal("2500", o.edTimeout.Text);
					o.rb4.Checked = true;
					// 500 is below the frequency range of 1000 to 100000, and 20000 is above the
					// timeout range of 1 to 10000. OK is expected to clamp them to 1000 and 10000
					// rather than let SetLibraryOption refuse them.
					o.edFreq.Text = "500";
					o.edTimeout.Text = "20000";
					o.bkOK.PerformClick();
				});
				Assert.Equal(new[] { 4, 1000, 10000, 1 }, Enumerable.Range(0, 4).Select(Form1.i2c.GetLibraryOption));
				// Closing the dialog is expected to bring the device selection back to the first
				// monitor.
				Assert.Equal(0, f.cbDevices.SelectedIndex);
				Ui.Modal(f.bkOptions.PerformClick, w =>
				{
					Form3 o = (Form3)w;
					o.rb2.Checked = true;
					// An empty or non-numeric field must be refused with Form3Numbers before any
					// option is written, which the check of the first three options below
					// confirms.
					o.edFreq.Text = "";
					Assert.Equal(Form3Numbers, Ui.Modal(o.bkOK.PerformClick));
					o.edFreq.Text = "400000";
					o.edTimeout.Text = "x";
					Assert.Equal(Form3Numbers, Ui.Modal(o.bkOK.PerformClick));
					Assert.Equal(new[] { 4, 1000, 10000 }, Enumerable.Range(0, 3).Select(Form1.i2c.GetLibraryOption));
					// With valid numbers, 400000 clamps to 100000 and 0 clamps to 1.
					o.edTimeout.Text = "0";
					o.bkOK.PerformClick();
				});
				Assert.Equal(new[] { 2, 100000, 1 }, Enumerable.Range(0, 3).Select(Form1.i2c.GetLibraryOption));
			}
		}

		[Fact]
		public void LibraryOptionsCancelChangesNothing()
		{
			using (Form1 f = Ui.Start())
			{
				int[] before = Enumerable.Range(0, 4).Select(Form1.i2c.GetLibraryOption).ToArray();
				Ui.Modal(f.bkOptions.PerformClick, w =>
				{
					Form3 o = (Form3)w;
					o.rb3.Checked = true;
					o.edFreq.Text = "50000";
					o.bkCancel.PerformClick();
				});
				Assert.Equal(before, Enumerable.Range(0, 4).Select(Form1.i2c.GetLibraryOption));
			}
		}

		[Fact]
		public void HomePageHandsTheUrlToTheSystemsOpener()
		{
			string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
			Directory.CreateDirectory(dir);
			// A fake xdg-open placed first on PATH writes its first argument to xdg-open.url
			// beside itself, which shows the URL the menu handed to the opener.
			File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh\necho \"$1\" > \"$0.url\"\n");
			Process.Start("chmod", "+x " + Path.Combine(dir, "xdg-open")).WaitForExit();
			string path = Environment.GetEnvironmentVariable("PATH");
			Environment.SetEnvironmentVariable("PATH", dir + ":" + path);
			try
			{
				using (Form1 f = Ui.Start())
				{
					f.HomePageToolStripMenuItem.PerformClick();
				}
				string url = Path.Combine(dir, "xdg-open.url");
				// The opener runs as a separate process, so its file is polled up to 50 times at
				// 100 ms each, five seconds in all.
				for (int i = 0; i < 50 && !File.Exists(url); i++) Thread.Sleep(100);
				Assert.Equal("http://www.vendor.example/wini2cddc/", File.ReadAllText(url).Trim());
			}
			finally
			{
				// PATH is restored even when the test fails, so later tests do not find the fake
				// opener.
				Environment.SetEnvironmentVariable("PATH", path);
			}
		}

		[Fact]
		public void FileExitEndsTheProgram()
		{
			bool closedByExit = false;
			var timer = new System.Windows.Forms.Timer { Interval = 100 };
			// The tick runs inside the message loop that the entry point starts. It waits until a
			// Form1 is open, clicks Exit, and records whether that disposed the form. It then
			// disposes the form anyway so Invoke can return even if Exit did nothing.
			timer.Tick += (s, e) =>
			{
				Form1 f = Application.OpenForms.OfType<Form1>().FirstOrDefault();
				if (f == null) return;
				timer.Stop();
				f.ExitToolStripMenuItem.PerformClick();
				closedByExit = f.IsDisposed;
				f.Dispose();
			};
			timer.Start();
			typeof(Form1).Assembly.EntryPoint.Invoke(null, null);
			timer.Dispose();
			Assert.True(closedByExit);
		}
	}
}
