using System;
using System.Drawing;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using System.Xml;
using Evnovo;
using Evnovo.Langs;
using Evnovo.Net;
using Evnovo.Security;
using Evnovo.Vb;
using Evnovo.Windows;
using Evnovo.Xml;
using Xunit;

public class EvnovoTests
{
    [Fact]
    public void ConvertToReadsInvariantTextAndFallsBackOnBadText()
    {
        var u = Utils.Instance;
        Assert.Equal(42, u.ConvertTo("42", -1));
        Assert.Equal(-1, u.ConvertTo("4x", -1));
        Assert.Equal(0, u.ConvertTo("x"));
        Assert.Equal(10000000000L, u.ConvertTo("10000000000", 0L));
        Assert.Equal(1.5, u.ConvertTo("1.5", 0.0));
        Assert.Equal(-2.0, u.ConvertTo("abc", -2.0));
        Assert.True(u.ConvertTo("TRUE", false));
        Assert.True(u.ConvertTo("1", true));
        // The generic form: 011 and 025 call ConvertTo(Of Integer), 012 calls text.ConvertTo(-1).
        Assert.Equal(12, u.ConvertTo<int>("12", -1));
        Assert.Equal(-1, u.ConvertTo<int>("", -1));
        Assert.Equal(7, "7".ConvertTo(-1));
        Assert.Equal(-1, ((string)null).ConvertTo(-1));
    }

    [Fact]
    public void GetAttrGivesDefaultsForMissingOrBadValues()
    {
        var doc = new XmlDocument();
        doc.LoadXml("<n a=\"x\" i=\"5\" b=\"1\" d=\"1.25\" />");
        XmlNode n = doc.DocumentElement;
        Assert.Equal("x", XmlLib.GetAttr(n, "a"));
        Assert.Equal("", XmlLib.GetAttr(n, "z"));
        Assert.Equal(5, XmlLib.GetAttr(n, "i", 0));
        Assert.Equal(-1, XmlLib.GetAttr(n, "a", -1));
        Assert.False(XmlLib.GetAttr(n, "b", true));
        Assert.True(XmlLib.GetAttr(n, "z", true));
        Assert.Equal(1.25, XmlLib.GetAttr(n, "d", 0.0));
    }

    [Fact]
    public void DictionaryTranslatesTextsAndForms()
    {
        string file = TestEnv.TempFile("en.txt");
        File.WriteAllText(file, "Nome\tName\nAutore: {0}\t\"Author: {0}\"\nVuoto\t\n", Encoding.Unicode);
        var lm = new LangsManager();
        lm.LoadDictionary(file);
        Assert.Equal("Author: Bob", lm.T("Autore: {0}", "Bob"));
        Assert.Equal("Vuoto", lm.T("Vuoto"));
        Assert.Equal("Altro", lm.T("Altro"));

        var form = new Form { Text = "Nome" };
        var box = new GroupBox { Text = "Altro" };
        var button = new Button { Text = "Nome" };
        box.Controls.Add(button);
        form.Controls.Add(box);
        lm.Translate(form);
        Assert.Equal("Name", form.Text);
        Assert.Equal("Altro", box.Text);
        Assert.Equal("Name", button.Text);

        lm.LoadDictionary("");
        Assert.Equal("Nome", lm.T("Nome"));
    }

    [Fact]
    public void ShowExceptionShowsTheDialogAndReturnsTheChosenButton()
    {
        Form shown = null;
        var timer = new System.Windows.Forms.Timer { Interval = 200 };
        timer.Tick += (s, e) =>
        {
            foreach (Form f in Application.OpenForms)
            {
                if (f.GetType().Name == "MsgBoxExDialog")
                {
                    timer.Stop();
                    shown = f;
                    f.DialogResult = DialogResult.Retry;
                    return;
                }
            }
        };
        timer.Start();
        Exception error;
        try { throw new InvalidOperationException("boom"); } catch (Exception ex) { error = ex; }

        var result = MsgBoxEx.ShowException("boom", "Errore", error, MessageBoxButtons.AbortRetryIgnore, ExtendedMessageBoxIcon.Message_Fatal);

        Assert.NotNull(shown);
        Assert.Equal(DialogResult.Retry, result);
    }

    private class ComboProbe : ImagedComboBox
    {
        public void Draw(Graphics g, Rectangle bounds, int index) => this.OnDrawItem(new DrawItemEventArgs(g, this.Font, bounds, index, DrawItemState.None));
    }

    [Fact]
    public void ImagedComboBoxDrawsEachItemsImageBeforeItsText()
    {
        var flag = new Bitmap(22, 14);
        using (var g = Graphics.FromImage(flag)) g.Clear(Color.Red);
        var combo = new ComboProbe { ImageSize = new Size(22, 14), BackColor = Color.White, ForeColor = Color.Black };
        combo.Items.Add(new ComboBoxItem("Italiano", flag));
        var canvas = new Bitmap(200, 20);
        using (var g = Graphics.FromImage(canvas)) combo.Draw(g, new Rectangle(0, 0, 200, 20), 0);

        Assert.Equal(Color.Red.ToArgb(), canvas.GetPixel(10, 10).ToArgb());
        bool text = false;
        for (int x = 28; x < 200 && !text; x++)
            for (int y = 0; y < 20 && !text; y++)
                text = canvas.GetPixel(x, y).GetBrightness() < 0.5f;
        Assert.True(text);
    }

    [Fact]
    public void OpenPortSkipsABusyPortAndReceivesMessages()
    {
        var busy = new TcpListener(IPAddress.Loopback, 0);
        busy.Start();
        int port = ((IPEndPoint)busy.LocalEndpoint).Port;
        try
        {
            Assert.False(new TcpIp().OpenPort(port, false, true));

            var tcp = new TcpIp();
            string got = null;
            var received = new ManualResetEventSlim();
            tcp.MessageEvent += (client, message) => { got = message; received.Set(); };
            Assert.True(tcp.OpenPort(port, true, true));
            Assert.True(tcp.Port > port);

            tcp.Send("127.0.0.1", tcp.Port, "ciao");
            Assert.True(received.Wait(5000));
            Assert.Equal("ciao", got);
        }
        finally
        {
            busy.Stop();
        }
    }

    [Fact]
    public void OpenPortReceivesEachMessageOfAConnectionAndClosesItAfterThePeer()
    {
        var tcp = new TcpIp();
        var got = new System.Collections.Concurrent.BlockingCollection<string>();
        tcp.MessageEvent += (client, message) => got.Add(message);
        Assert.True(tcp.OpenPort(24100, true, true));

        using (var client = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp))
        {
            client.Connect(IPAddress.Loopback, tcp.Port);
            client.Send(Encoding.UTF8.GetBytes("uno"));
            Assert.True(got.TryTake(out string first, 5000));
            client.Send(Encoding.UTF8.GetBytes("due"));
            Assert.True(got.TryTake(out string second, 5000));
            Assert.Equal(new[] { "uno", "due" }, new[] { first, second });

            // Once this side is done, the server closes its socket too.
            client.Shutdown(SocketShutdown.Send);
            client.ReceiveTimeout = 5000;
            Assert.Equal(0, client.Receive(new byte[1]));
        }
    }

    [Fact]
    public void SocketWrapperReadEndsWithNoMessageWhenTheReceiveFails()
    {
        var gone = new Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp);
        gone.Bind(new IPEndPoint(IPAddress.Loopback, 0));
        var goneEndPoint = gone.LocalEndPoint;
        gone.Close();
        using (var socket = new Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp))
        using (var peer = new Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp))
        {
            socket.Bind(new IPEndPoint(IPAddress.Loopback, 0));
            peer.SendTo(Encoding.UTF8.GetBytes("ciao"), socket.LocalEndPoint);
            // A datagram to a closed port: the refusal comes back on the next receive.
            socket.Connect(goneEndPoint);
            socket.Send(new byte[1]);
            Thread.Sleep(300);

            var wrapper = new SocketWrapper(socket);
            var read = new Thread(wrapper.Read) { IsBackground = true };
            read.Start();
            Assert.True(read.Join(5000));
            Assert.Null(wrapper.Message);
        }
    }

    [Fact]
    public void CryptDecryptsWhatItEncrypts()
    {
        string secret = Crypt.Encrypt("statistica d'uso", "k3y-8byt");
        Assert.NotEqual("statistica d'uso", secret);
        Assert.Equal("statistica d'uso", Crypt.Decrypt(secret, "k3y-8byt"));
    }
}
