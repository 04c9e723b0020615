using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using Ionic.Zip;
using Xunit;

/// <summary>
/// Runs Obterex.Update.exe from a temp install folder whose Setup.xml points at a local site
/// serving Update.xml and packages; its questions are answered with xdotool on the Xvfb display.
/// </summary>
public sealed class UpdateRun : IDisposable
{
	public readonly string Root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
	public readonly string Install;
	public readonly Dictionary<string, byte[]> Site = new Dictionary<string, byte[]>();
	public readonly List<string> Requests = new List<string>();
	public readonly string Url;
	readonly TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
	public Process Process;

	public UpdateRun()
	{
		Install = Directory.CreateDirectory(Path.Combine(Root, "install")).FullName;
		Directory.CreateDirectory(Path.Combine(Root, "tmp"));
		listener.Start();
		Url = "http://127.0.0.1:" + ((IPEndPoint)listener.LocalEndpoint).Port + "/update";
		new Thread(Serve) { IsBackground = true }.Start();
	}

	void Serve()
	{
		try
		{
			while (true)
				using (var client = listener.AcceptTcpClient())
				{
					var stream = client.GetStream();
					var reader = new StreamReader(stream);
					string path = reader.ReadLine().Split(' ')[1];
					while (!string.IsNullOrEmpty(reader.ReadLine())) { }
					lock (Requests) Requests.Add(path);
					byte[] body;
					string head = Site.TryGetValue(path, out body) ? "200 OK" : "404 Not Found";
					body = body ?? new byte[0];
					var h = Encoding.ASCII.GetBytes("HTTP/1.1 " + head + "\r\nContent-Length: " + body.Length + "\r\nConnection: close\r\n\r\n");
					stream.Write(h, 0, h.Length);
					stream.Write(body, 0, body.Length);
				}
		}
		catch (Exception) { }
	}

	public static byte[] Zip(string name, string text)
	{
		using (var zip = new ZipFile())
		using (var ms = new MemoryStream())
		{
			zip.AddEntry(name, text);
			zip.Save(ms);
			return ms.ToArray();
		}
	}

	public void Start(string args)
	{
		string bin = Path.GetDirectoryName(new Uri(typeof(UpdateRun).Assembly.CodeBase).LocalPath);
		File.Copy(Path.Combine(bin, "Obterex.Update.exe"), Path.Combine(Install, "Obterex.Update.exe"));
		File.Copy(Path.Combine(bin, "Obterex.Update.exe.config"), Path.Combine(Install, "Obterex.Update.exe.config"));
		File.WriteAllText(Path.Combine(Install, "Setup.xml"), "<setup><versione>4.0.0.0</versione><tipo>obterex4</tipo><sito>" + Url + "</sito></setup>");
		// The updater installs into its own folder, so it runs from a copy; its libraries come from here.
		var psi = new ProcessStartInfo("mono", "\"" + Path.Combine(Install, "Obterex.Update.exe") + "\" " + args) { UseShellExecute = false };
		psi.EnvironmentVariables["MONO_PATH"] = bin;
		psi.EnvironmentVariables["TMPDIR"] = Path.Combine(Root, "tmp");
		Process = Process.Start(psi);
	}

	/// <summary>Runs xdotool; its output, or null when it fails (e.g. no window found).</summary>
	public static string Xdotool(string args)
	{
		using (var p = Process.Start(new ProcessStartInfo("xdotool", args) { UseShellExecute = false, RedirectStandardOutput = true }))
		{
			string output = p.StandardOutput.ReadToEnd();
			p.WaitForExit();
			return p.ExitCode == 0 ? output : null;
		}
	}

	/// <summary>Answers Yes to "New version '...', start download?" in the English dialog "Upgrade".</summary>
	public void AnswerYes()
	{
		Assert.True(Within(() => Xdotool("search --name ^Upgrade$") != null), "no question");
		Thread.Sleep(1000);
		Xdotool("search --name ^Upgrade$ key --window %1 Return");
	}

	/// <summary>Waits up to 30 s for a condition, checking twice a second.</summary>
	public static bool Within(Func<bool> condition)
	{
		for (int i = 0; i < 60; i++, Thread.Sleep(500))
			if (condition()) return true;
		return false;
	}

	public void Dispose()
	{
		if (Process != null && !Process.HasExited) Process.Kill();
		listener.Stop();
		try { Directory.Delete(Root, true); } catch (IOException) { }
	}
}

public class UpdateTests
{
	const string List = "<versions><version type=\"obterex5\" to=\"9.0.0.0\" path=\"{0}/p5.zip\"/><version type=\"obterex4\" to=\"{1}\" dim=\"1\" path=\"{0}/p4.zip\"/></versions>";

	[Fact]
	public void NewerVersionIsDownloadedAndUnpacked()
	{
		using (var run = new UpdateRun())
		{
			run.Site["/update/Update.xml"] = Encoding.UTF8.GetBytes(string.Format(List, run.Url, "4.0.0.1"));
			run.Site["/update/p4.zip"] = UpdateRun.Zip("Nuovo.txt", "4.0.0.1");
			run.Start("-noclose -gb");
			run.AnswerYes();
			string file = Path.Combine(run.Install, "Nuovo.txt");
			Assert.True(UpdateRun.Within(() => File.Exists(file)), "package not installed");
			Assert.Equal("4.0.0.1", File.ReadAllText(file));
			Assert.DoesNotContain("/update/p5.zip", run.Requests);
		}
	}

	[Fact]
	public void NoNewerVersionClosesWithoutDownload()
	{
		using (var run = new UpdateRun())
		{
			run.Site["/update/Update.xml"] = Encoding.UTF8.GetBytes(string.Format(List, run.Url, "4.0.0.0"));
			run.Start("-it");
			Assert.True(run.Process.WaitForExit(30000), "still open");
			Assert.Equal(new[] { "/update/Update.xml" }, run.Requests);
		}
	}

	[Fact]
	public void ExitWorksAfterAFailedUnpack()
	{
		using (var run = new UpdateRun())
		{
			run.Site["/update/Update.xml"] = Encoding.UTF8.GetBytes(string.Format(List, run.Url, "4.0.0.1"));
			run.Site["/update/p4.zip"] = Encoding.ASCII.GetBytes("not a zip");
			run.Start("-noclose -gb");
			run.AnswerYes();
			Assert.True(UpdateRun.Within(() => { lock (run.Requests) return run.Requests.Contains("/update/p4.zip"); }), "package not asked for");
			Thread.Sleep(3000);
			// Clicks "Exit", the button at the bottom right of the updater's window.
			string geometry = UpdateRun.Xdotool("search --name \"^Obterex Update$\" getwindowgeometry --shell");
			Func<string, string> value = key => Regex.Match(geometry, key + @"=(\d+)").Groups[1].Value;
			UpdateRun.Xdotool(string.Format("mousemove --window {0} {1} {2} click 1", value("WINDOW"), int.Parse(value("WIDTH")) - 60, int.Parse(value("HEIGHT")) - 25));
			Assert.True(run.Process.WaitForExit(10000), "Exit did nothing");
		}
	}
}
