using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace CSAdvancedSample.Tests
{
	/// <summary>
	/// Drives the windows as a person would. A modal window that an action opens is answered from a
	/// System.Windows.Forms.Timer, and what it said is read.
	/// </summary>
	static class Ui
	{
		public static Form1 Start()
		{
			var form = new Form1();
			form.Show();
			return form;
		}

		/// <summary>
		/// Runs act and hands the modal window it opens, the newest, to answer, or closes it. Returns the
		/// message box's text or the window's title; null when no window opened.
		/// </summary>
		public static string Modal(Action act, Action<Form> answer = null)
		{
			string said = null;
			var timer = new Timer { Interval = 50 };
			timer.Tick += (s, e) =>
			{
				Form modal = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal);
				if (modal == null) return;
				timer.Stop();
				FieldInfo text = modal.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
				said = text != null ? (string)text.GetValue(modal) : modal.Text;
				if (answer != null) answer(modal); else modal.Close();
			};
			timer.Start();
			act();
			timer.Dispose();
			return said;
		}

		/// <summary>
		/// Runs act while monitors.txt, the stand-in's monitors, can't be read.
		/// </summary>
		public static void WithoutMonitors(Action act)
		{
			string file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "monitors.txt");
			File.Move(file, file + ".off");
			try
			{
				act();
			}
			finally
			{
				File.Move(file + ".off", file);
			}
		}
	}
}
