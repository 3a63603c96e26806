using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Threading;
using Xunit;

namespace kiru.Tests
{
	// Runs kiru.exe as the README starts it (mono, from the folder that holds list.xml) against
	// xmessage windows and copies of /bin/sleep whose names nothing else on the machine has.
	public sealed class KiruTests : IDisposable
	{
		private readonly string dir = Path.Combine(Path.GetTempPath(), "kiru-test-" + Guid.NewGuid().ToString("N"));
		private readonly string tag = Guid.NewGuid().ToString("N").Substring(0, 8);
		private readonly List<Process> started = new List<Process>();

		public KiruTests()
		{
			Directory.CreateDirectory(dir);
		}

		public void Dispose()
		{
			foreach (Process p in started)
				if (!p.HasExited)
					p.Kill();
			Directory.Delete(dir, true);
		}

		private Process Start(string file, string arguments, bool redirect = false)
		{
			ProcessStartInfo start = new ProcessStartInfo(file, arguments) { UseShellExecute = false, WorkingDirectory = dir, RedirectStandardOutput = redirect };
			start.EnvironmentVariables["LC_ALL"] = "C.UTF-8"; // xmessage stores a title it can't encode as Latin-1 bytes
			Process p = Process.Start(start);
			started.Add(p);
			return p;
		}

		// An xmessage window; it is there once xlsclients shows its command, which holds its text.
		private Process Window(string title)
		{
			string text = Guid.NewGuid().ToString("N");
			Process window = Start("xmessage", "-title \"" + title + "\" " + text);
			for (int i = 0; i < 100 && !Start("xlsclients", "-l", true).StandardOutput.ReadToEnd().Contains(text); i++)
				Thread.Sleep(100);
			return window;
		}

		private Process Sleeper(string name)
		{
			string copy = Path.Combine(dir, name);
			File.Copy("/bin/sleep", copy);
			return Start(copy, "300");
		}

		private void Kiru(string list)
		{
			if (list != null)
				File.WriteAllText(Path.Combine(dir, "list.xml"), list);
			Process kiru = Start("mono", "\"" + Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "kiru.exe") + "\"");
			Assert.True(kiru.WaitForExit(30000), "kiru exits by itself");
			Assert.Equal(0, kiru.ExitCode);
		}

		private static string List(string version, string titles, string processes)
		{
			return "<?xml version=\"1.0\"?><Settings>" + version + "<TitleNameList>" + titles + "</TitleNameList><ProcessNameList>"
				+ processes + "</ProcessNameList></Settings>";
		}

		private static bool Ended(Process p)
		{
			return p.WaitForExit(3000);
		}

		[Theory]
		[InlineData(null)]
		[InlineData("not a list")]
		public void NoOrUnreadableList_ExitsClosingNothing(string list)
		{
			Process window = Window("kiru-test " + tag);

			Kiru(list);

			Assert.False(Ended(window));
		}

		[Fact]
		public void OldList_ClosesEveryWindowTitledExactly_AndLeavesProcesses()
		{
			string title = "kiru-test " + tag + " 殺すリスト";
			Process first = Window(title), second = Window(title), longer = Window(title + " more");
			Process sleeper = Sleeper("ks" + tag);

			Kiru(List("", "<string>" + title + "</string>", "<string>ks" + tag + "</string>"));

			Assert.True(Ended(first));
			Assert.True(Ended(second));
			Assert.False(Ended(longer));
			Assert.False(sleeper.HasExited);
		}

		[Fact]
		public void NewList_ClosesWindowsMatchingAPattern_SkippingAnInvalidOne()
		{
			Process matching = Window("a kiru-test " + tag + " window"), other = Window("kiru-test other " + tag);

			Kiru(List("<ListVersion>2</ListVersion>", "<string>(</string><string>test " + tag + "</string>", ""));

			Assert.True(Ended(matching));
			Assert.False(Ended(other));
		}

		[Fact]
		public void NewList_KillsProcessesMatchingAPattern_SkippingAnInvalidOne()
		{
			Process matching = Sleeper("ks" + tag), other = Sleeper("kt" + tag);

			Kiru(List("<ListVersion>2</ListVersion>", "", "<string>[</string><string>^ks" + tag + "</string>"));

			Assert.True(Ended(matching));
			Assert.False(Ended(other));
		}
	}
}
