using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using Xunit;

public class UnistallTests
{
	/// <summary>Runs the uninstaller on a temp home holding Evnovo's four user folders; the folders left.</summary>
	static string[] Run(string args, Action whileRunning)
	{
		string home = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
		string evnovo = Path.Combine(home, ".config", "Evnovo");
		foreach (string d in new[] { "Reader4", "Obterex4", "Crono4", "TV" })
			File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(evnovo, d, "sub")).FullName, "a.xml"), "<a/>");
		try
		{
			string exe = Path.Combine(Path.GetDirectoryName(new Uri(typeof(UnistallTests).Assembly.CodeBase).LocalPath), "Obterex.Unistall.exe");
			var psi = new ProcessStartInfo("mono", "\"" + exe + "\" " + args) { UseShellExecute = false };
			psi.EnvironmentVariables["HOME"] = home;
			psi.EnvironmentVariables["XDG_CONFIG_HOME"] = Path.Combine(home, ".config");
			using (var p = Process.Start(psi))
			{
				whileRunning();
				bool ended = p.WaitForExit(30000);
				if (!ended) p.Kill();
				Assert.True(ended, "still running");
			}
			return Directory.GetDirectories(evnovo).Select(Path.GetFileName).OrderBy(d => d).ToArray();
		}
		finally
		{
			Directory.Delete(home, true);
		}
	}

	/// <summary>Yes to the question (its default button, with xdotool on the Xvfb display) deletes all but TV.</summary>
	[Fact]
	public void ConfirmedRunDeletesConfigurationFolders()
	{
		Assert.Equal(new[] { "TV" }, Run("", () =>
		{
			for (int i = 0; i < 60 && Xdotool("search --name ^Unistall$") != 0; i++)
				Thread.Sleep(500);
			Thread.Sleep(1000);
			Xdotool("search --name ^Unistall$ key --window %1 Return");
		}));
	}

	[Fact]
	public void QuietRunKeepsConfigurationFolders()
	{
		Assert.Equal(new[] { "Crono4", "Obterex4", "Reader4", "TV" }, Run("-m", () => { }));
	}

	static int Xdotool(string args)
	{
		using (var p = Process.Start(new ProcessStartInfo("xdotool", args) { UseShellExecute = false, RedirectStandardOutput = true }))
		{
			p.StandardOutput.ReadToEnd();
			p.WaitForExit();
			return p.ExitCode;
		}
	}
}
