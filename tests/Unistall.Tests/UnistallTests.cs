using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using Xunit;

public class UnistallTests
{
	[Fact]
	public void QuietRunDeletesConfigurationFolders()
	{
		string home = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
		string evnovo = Path.Combine(home, ".config", "Evnovo");
		foreach (string d in new[] { "Reader", "Obterex", "Crono", "TV" })
			File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(evnovo, d, "sub")).FullName, "a.xml"), "<a/>");
		try
		{
			string exe = Path.Combine(Path.GetDirectoryName(new Uri(typeof(UnistallTests).Assembly.CodeBase).LocalPath), "Obterex.Unistall.exe");
			var psi = new ProcessStartInfo("mono", "\"" + exe + "\" -m") { UseShellExecute = false };
			psi.EnvironmentVariables["HOME"] = home;
			psi.EnvironmentVariables["XDG_CONFIG_HOME"] = Path.Combine(home, ".config");
			using (var p = Process.Start(psi))
				Assert.True(p.WaitForExit(30000));
			Assert.Equal(new[] { "TV" }, Directory.GetDirectories(evnovo).Select(Path.GetFileName));
		}
		finally
		{
			Directory.Delete(home, true);
		}
	}
}
