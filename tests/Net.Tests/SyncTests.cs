using System;
using System.Collections.Concurrent;
using System.Net.Sockets;
using System.Threading;
using Obterex;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Net;
using Xunit;

namespace Net.Tests
{
    /// <summary>
    /// Station sync over TCP (011's server, 022's client) and SIRAP punches (012's sender, the
    /// Live Center's receiver), on 127.0.0.1 and free ports.
    /// </summary>
    [Collection("net")]
    public class SyncTests
    {
        public SyncTests()
        {
            TestEnv.Init();
        }

        private static T Take<T>(BlockingCollection<T> items)
        {
            T item;
            Assert.True(items.TryTake(out item, 10000), "nothing arrived in 10 s");
            return item;
        }

        [Fact]
        public void StationRegistersAndGetsTheFinishesTheProgramDispatches()
        {
            DatiGara gara = TestEnv.NuovaGara();
            DatiAtleta rossi = gara.GetAtletaFromCallero(1001);
            int port = TestEnv.FreePort();
            MyEngine.Instance.Opzioni.ServerPort = port;
            Assert.True(TcpIpObterex.Instance.StartSocket());
            BlockingCollection<DatiUpdate> received = new BlockingCollection<DatiUpdate>();

            Assert.True(new TcpIpClient().StartSocket("127.0.0.1", port, (client, xml) => received.Add(new DatiUpdate(xml))));
            Assert.Equal(NetUpdateType.RegisterOk, Take(received).Type);

            UpdateDispatcher.Instance.SendUpdate(UpdateDispacherType.FinishLine, rossi);
            DatiUpdate finish = Take(received);
            Assert.Equal(NetUpdateType.FinishLine, finish.Type);
            Assert.Equal(rossi.MyId, finish.MyId);
            Assert.Equal(new TimeSpan(10, 40, 0), finish.Time);
            Assert.Equal(TypeSituazione.CLA, finish.Status);
        }

        private static DatiSITempi Scarico()
        {
            DatiSITempi tempi = new DatiSITempi { Callero = 1001, NumeroPunzonature = 1 };
            tempi.TempoPartenzaSportident = new TimeSpan(10, 0, 0);
            tempi.CodicePunto[0] = 31;
            tempi.TempoSplit[0] = new TimeSpan(10, 10, 0);
            tempi.TempoArrivoSportIdent = new TimeSpan(10, 40, 0);
            return tempi;
        }

        private static void CheckPunches(BlockingCollection<PunchData> punches)
        {
            PunchData start = Take(punches), control = Take(punches), finish = Take(punches);
            Assert.Equal(PunchControlType.Start, start.ControlType);
            Assert.Equal(new TimeSpan(10, 0, 0), start.Time);
            Assert.Equal(1001, control.Card);
            Assert.Equal(31, control.Control);
            Assert.Equal(PunchControlType.Control, control.ControlType);
            Assert.Equal(new TimeSpan(10, 10, 0), control.Time);
            Assert.Equal(PunchControlType.Finish, finish.ControlType);
            Assert.Equal(new TimeSpan(10, 40, 0), finish.Time);
        }

        [Fact]
        public void SirapPunchesSentAreReceived()
        {
            int port = TestEnv.FreePort();
            SirapServer server = new SirapServer(port, 2);
            BlockingCollection<PunchData> punches = new BlockingCollection<PunchData>();
            server.OnPunch += args => punches.Add(args.Punch);
            server.Start();
            Sirap sirap = new Sirap("127.0.0.1", port, 10, 2, false, TimeSpan.Zero);
            try
            {
                sirap.AddTime(Scarico());
                CheckPunches(punches);
            }
            finally
            {
                sirap.Stop();
                server.Stop();
            }
        }

        [Fact]
        public void SirapFrameArrivingInTwoPartsIsReceived()
        {
            int port = TestEnv.FreePort();
            SirapServer server = new SirapServer(port, 2);
            BlockingCollection<PunchData> punches = new BlockingCollection<PunchData>();
            server.OnPunch += args => punches.Add(args.Punch);
            server.Start();
            Thread.Sleep(500);
            byte[] frame = new byte[36];
            BitConverter.GetBytes((short)31).CopyTo(frame, 22);
            BitConverter.GetBytes(1001).CopyTo(frame, 24);
            BitConverter.GetBytes(3600000).CopyTo(frame, 32);
            using (TcpClient client = new TcpClient("127.0.0.1", port) { NoDelay = true })
            {
                client.GetStream().Write(frame, 0, 20);
                Thread.Sleep(300);
                client.GetStream().Write(frame, 20, 16);
                PunchData punch = Take(punches);
                server.Stop();
                Assert.Equal(1001, punch.Card);
                Assert.Equal(31, punch.Control);
                Assert.Equal(new TimeSpan(10, 0, 0), punch.Time);
            }
        }

        [Fact]
        public void SirapRetriesUntilTheReceiverIsUp()
        {
            int port = TestEnv.FreePort();
            Sirap sirap = new Sirap("127.0.0.1", port, 20, 2, false, TimeSpan.Zero);
            ManualResetEvent failed = new ManualResetEvent(false);
            sirap.ErrorServer += message => failed.Set();
            SirapServer server = new SirapServer(port, 2);
            BlockingCollection<PunchData> punches = new BlockingCollection<PunchData>();
            server.OnPunch += args => punches.Add(args.Punch);
            try
            {
                sirap.AddTime(Scarico());
                TestEnv.Wait(failed);
                server.Start();
                CheckPunches(punches);
            }
            finally
            {
                sirap.Stop();
                server.Stop();
            }
        }
    }
}
