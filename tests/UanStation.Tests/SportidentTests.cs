using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.Serialization;
using System.Text;
using System.Threading;
using Obterex.UanStation;
using Xunit;

public class SportidentTests
{
	// Autosend punch record after a 0xFF wake-up byte: station, card 3-01-00 (300256),
	// 0x8CA0 s = 10:00:00 (22:00:00 with the afternoon bit of td) and 0x80/256 s = .5.
	static byte[] Frame(int station, int td)
	{
		var b = new byte[256];
		new byte[] { 0xff, 0x02, 0xd3, 0x0d, (byte)(station >> 8), (byte)station, 0x00, 0x03, 0x01, 0x00, (byte)td, 0x8c, 0xa0, 0x80 }.CopyTo(b, 0);
		return b;
	}

	[Theory]
	[InlineData("", 31, false, "/radiotime.html?card=300256&time=10.00.00.5&point=31")]
	[InlineData("", 2, false, "/finish.html?card=300256&time=10.00.00.5")]
	[InlineData("", 21, false, "/start.html?card=300256&time=10.00.00.5")]
	[InlineData("", 1, false, "/clear.html?card=300256&time=10.00.00.5")]
	[InlineData("", 11, false, "/check.html?card=300256&time=10.00.00.5")]
	[InlineData("", 31, true, "/finish.html?card=300256&time=10.00.00.5")]
	[InlineData("", 31, false, "/radiotime.html?card=300256&time=22.00.00.5&point=31", 1)]
	[InlineData("/t?c=%card%&t=%time%&p=%point%", 31, false, "/t?c=300256&t=10.00.00.5&p=31")]
	public void PunchFrameIsSentToServer(string template, int station, bool finish, string expected, int td = 0)
	{
		var listener = new TcpListener(IPAddress.Loopback, 0);
		listener.Start();
		try
		{
			var server = "http://127.0.0.1:" + ((IPEndPoint)listener.LocalEndpoint).Port + template;
			var si = new Sportident("COM1", server, finish, 38400);
			typeof(Sportident).GetMethod("ParseAutoSend", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(si, new object[] { Frame(station, td), 20 });
			Assert.Equal("GET " + expected + " HTTP/1.1", NextRequest(listener));
		}
		finally
		{
			listener.Stop();
		}
	}

	static string NextRequest(TcpListener listener)
	{
		Assert.True(listener.Server.Poll(10000000, SelectMode.SelectRead), "no request reached the server");
		using (var client = listener.AcceptTcpClient())
		{
			var stream = client.GetStream();
			string request = new StreamReader(stream).ReadLine();
			var ok = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK\r\nContent-Length: 0\r\nConnection: close\r\n\r\n");
			stream.Write(ok, 0, ok.Length);
			return request;
		}
	}

	// A frame read in two polls (Mono's serial port opens no pseudo-terminal, so the parser is fed
	// as OnDataReceived feeds it: a zero-padded buffer and the count of bytes read).
	[Fact]
	public void PunchFrameSplitAcrossReadsIsSentWhole()
	{
		var listener = new TcpListener(IPAddress.Loopback, 0);
		listener.Start();
		try
		{
			var si = new Sportident("COM1", "http://127.0.0.1:" + ((IPEndPoint)listener.LocalEndpoint).Port, false, 38400);
			var parse = typeof(Sportident).GetMethod("ParseAutoSend", BindingFlags.NonPublic | BindingFlags.Instance);
			var frame = Frame(31, 0);
			var rest = new byte[256];
			Array.Copy(frame, 9, rest, 0, 11);
			Array.Clear(frame, 9, 11);
			parse.Invoke(si, new object[] { frame, 9 });
			parse.Invoke(si, new object[] { rest, 11 });
			Assert.Equal("GET /radiotime.html?card=300256&time=10.00.00.5&point=31 HTTP/1.1", NextRequest(listener));
		}
		finally
		{
			listener.Stop();
		}
	}

	[DllImport("libc")] static extern int posix_openpt(int flags);
	[DllImport("libc")] static extern int grantpt(int fd);
	[DllImport("libc")] static extern int unlockpt(int fd);
	[DllImport("libc")] static extern IntPtr ptsname(int fd);
	[DllImport("libc")] static extern int open(string path, int flags);
	[DllImport("libc")] static extern int close(int fd);

	// A device unplugged while its port stays open: Mono opens no pseudo-terminal as a serial port,
	// so the port is given the terminal's open descriptor as Open would give it; closing the other
	// end hangs the terminal up, as the kernel does with a USB serial device pulled out, and every
	// read then fails while the port still reports itself open.
	[Fact]
	public void UnpluggedDeviceClosesThePortInsteadOfEndingTheProgram()
	{
		const BindingFlags Any = BindingFlags.NonPublic | BindingFlags.Instance;
		int master = posix_openpt(2 | 0x100);
		grantpt(master);
		unlockpt(master);
		string name = Marshal.PtrToStringAnsi(ptsname(master));
		var si = new Sportident(name, "", false, 38400);
		si.Port.PortName = name;
		object stream = FormatterServices.GetUninitializedObject(typeof(System.IO.Ports.SerialPort).Assembly.GetType("System.IO.Ports.SerialPortStream"));
		stream.GetType().GetField("fd", Any).SetValue(stream, open(name, 2 | 0x100 | 0x800));
		typeof(System.IO.Ports.SerialPort).GetField("stream", Any).SetValue(si.Port, stream);
		typeof(System.IO.Ports.SerialPort).GetField("is_open", Any).SetValue(si.Port, true);
		close(master);
		FieldInfo exit = typeof(Sportident).Assembly.GetType("Obterex.UanStation.Program").GetField("Exit");
		Exception escaped = null;
		var polling = new Thread(() =>
		{
			try { typeof(Sportident).GetMethod("StartPolling", Any).Invoke(si, null); }
			catch (TargetInvocationException e) { escaped = e.InnerException; }
		});
		polling.Start();
		try
		{
			for (int i = 0; i < 100 && si.Port.IsOpen && escaped == null; i++)
				Thread.Sleep(50);

			Assert.Null(escaped);
			Assert.False(si.Port.IsOpen);
		}
		finally
		{
			exit.SetValue(null, true);
			polling.Join(20000);
			exit.SetValue(null, false);
		}
	}

	[Fact]
	public void ConfigFileGivesServerAndPorts()
	{
		string file = Path.GetTempFileName();
		try
		{
			File.WriteAllText(file, ";;comment\n;server\nhttp://127.0.0.1:8080\n;port\nauto\nfast\n;port\nauto\n9600\n\n;port\n/dev/ttyS2\n9600\n");
			var config = Config.CreateConfig(file);
			Assert.Equal("http://127.0.0.1:8080", config.Server);
			// Each "auto" entry stays, for the program to give it a port of its own.
			Assert.Equal(new[] { new KeyValuePair<string, int>("auto", 38400), new KeyValuePair<string, int>("auto", 9600) }, config.Ports);
		}
		finally
		{
			File.Delete(file);
		}
	}

	[Fact]
	public void EndOfInputEndsTheProgram()
	{
		string exe = new System.Uri(typeof(Sportident).Assembly.CodeBase).LocalPath;
		var psi = new ProcessStartInfo("mono", "\"" + exe + "\" -p /dev/null/none -s http://127.0.0.1")
		{
			UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true
		};
		using (var p = Process.Start(psi))
		{
			p.StandardInput.Close();
			bool ended = p.WaitForExit(20000);
			if (!ended) p.Kill();
			Assert.True(ended, "still running at end of input");
		}
	}
}
