/*
 * Tests NETPortClass over TCP against a TcpListener on a free loopback port that the OS picks, and
 * expects each result as a PortCommError code. xUnit builds a new instance of the class for each
 * test, so every test gets its own listener, started in the constructor and stopped in Dispose.
 * The last test frees that port, runs the PrinterSim executable on it under mono and kills it part
 * way through. That test checks that a read on the dead connection gives ERROR_DEVICE_OFF and
 * raises exactly one Event_Device_off status event.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using Midetia.NETPortComm;
using Xunit;

namespace CSTests
{
    /// <summary>
    /// NETPortClass over TCP against a listener on 127.0.0.1.
    /// </summary>
    public class NETPortCommTests : IDisposable
    {
        /// <summary>
        /// Port 0 lets the OS choose a free port, and Port reads the chosen number back from
        /// LocalEndpoint once the listener has started, so tests never collide on a fixed port.
        /// </summary>
        private readonly TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
        private int Port => ((IPEndPoint)listener.LocalEndpoint).Port;

        public NETPortCommTests() { listener.Start(); }

        public void Dispose() { listener.Stop(); }

        /// <summary>
        /// Tests call this before AcceptTcpClient: the connect completes against the listener's
        /// backlog, so the accept that follows returns at once.
        /// </summary>
        private PortCommError OpenLan(NETPortClass port) =>
            port.OpenPort("127.0.0.1", Port, ADDR_FAMILY.S_SOCKET_STREAM, SOCKET_TYPE.S_IPPROTO_TCP);

        [Fact]
        public void WriteThenReadExchangesBytesWithThePeer()
        {
            using (var port = new NETPortClass())
            {
                Assert.Equal(PortCommError.SUCCESS, OpenLan(port));
                using (var peer = listener.AcceptTcpClient())
                {
                    var stream = peer.GetStream();
                    byte[] cmd = { 27, (byte)'}', (byte)'R', (byte)'U', 0xC8 };
                    uint written = 0;
                    Assert.Equal(PortCommError.SUCCESS, port.WritePort((uint)cmd.Length, ref written, cmd, 1000));
                    Assert.Equal(5u, written);
                    var got = new byte[5];
                    int n = 0;
                    while (n < 5) n += stream.Read(got, n, 5 - n);
                    Assert.Equal(cmd, got);

                    // A reply shorter than the buffer ends the read once the printer pauses.
                    byte[] reply = Encoding.ASCII.GetBytes("}a1.02;3;");
                    stream.Write(reply, 0, reply.Length);
                    // The buffer holds 100 bytes but only 9 are sent, so ReadPort is expected to
                    // return SUCCESS with read = 9 instead of waiting for a full buffer or for the
                    // 5000 ms limit.
                    var buff = new byte[100];
                    uint read = 0;
                    Assert.Equal(PortCommError.SUCCESS, port.ReadPort((uint)buff.Length, ref read, buff, 5000));
                    Assert.Equal((uint)reply.Length, read);
                    Assert.Equal("}a1.02;3;", Encoding.ASCII.GetString(buff, 0, (int)read));
                }
                Assert.Equal(PortCommError.SUCCESS, port.ClosePort());
            }
        }

        [Fact]
        public void ReadWithoutReplyTimesOut()
        {
            using (var port = new NETPortClass())
            {
                Assert.Equal(PortCommError.SUCCESS, OpenLan(port));
                using (listener.AcceptTcpClient())
                {
                    uint read = 0;
                    // The peer is accepted but sends nothing, so the 300 ms read is expected to
                    // run out.
                    Assert.Equal(PortCommError.ERROR_READ_TIMEOUT, port.ReadPort(12, ref read, new byte[12], 300));
                }
            }
        }

        [Fact]
        public void OpenErrors()
        {
            using (var port = new NETPortClass())
            {
                Assert.Equal(PortCommError.SUCCESS, OpenLan(port));
                Assert.Equal(PortCommError.ERROR_ALREADY_OPEN, OpenLan(port));
                port.ClosePort();
                // Once the listener has stopped, a connect to its port is refused.
                listener.Stop();
                // Nobody listens any more: the open fails, and so do writes on the closed port.
                Assert.Equal(PortCommError.ERROR_OPEN, OpenLan(port));
                uint written = 0;
                // The port is not open after the failed open, so the write is expected to fail.
                Assert.Equal(PortCommError.ERROR_WRITE, port.WritePort(1, ref written, new byte[1], 100));
                Assert.Equal(PortCommError.ERROR_PARAM, port.OpenPort("not an address", 9100, ADDR_FAMILY.S_SOCKET_STREAM, SOCKET_TYPE.S_IPPROTO_TCP));
                // Once disposed, the port answers ERROR_GENERIC, and the using's Dispose frees nothing again.
                port.Dispose();
                Assert.Equal(PortCommError.ERROR_GENERIC, port.WritePort(1, ref written, new byte[1], 100));
            }
        }

        [Fact]
        public void ConnectionEndsWithThePrinter()
        {
            using (var port = new NETPortClass())
            {
                Assert.Equal(PortCommError.SUCCESS, OpenLan(port));
                using (listener.AcceptTcpClient())
                    Assert.True(port.CheckDeviceConnection("LAN"));
                // The using above has closed the peer, so the same check is now expected to report
                // the connection gone.
                Assert.False(port.CheckDeviceConnection("LAN"));
            }
        }

        [Fact]
        public void ReadAfterThePrinterStopsRaisesDeviceOff()
        {
            // PrinterSim, started as for 006, on this test's free port.
            int tcpPort = Port;
            listener.Stop();
            string ini = Path.Combine(Path.GetTempPath(), "NETPortCommTests.INI");
            File.WriteAllText(ini, "[LAN_SETTING]\r\nTCP_PORT=" + tcpPort + "\r\n");
            string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "PrinterSim", "PrinterSim.exe");
            var printer = Process.Start(new ProcessStartInfo("mono", "\"" + exe + "\" \"" + ini + "\"") { UseShellExecute = false, RedirectStandardOutput = true });
            var seen = new List<StatusEventType>();
            // StatusCallback is static, so the handler is removed in finally; otherwise later
            // tests would keep adding to this list.
            NETPortClass.StatusCallback += seen.Add;
            try
            {
                // PrinterSim prints its first line only after its listener has started, so waiting
                // for that line keeps the open from racing the start.
                printer.StandardOutput.ReadLine();
                using (var port = new NETPortClass())
                {
                    Assert.Equal(PortCommError.SUCCESS, port.OpenPort("127.0.0.1", tcpPort, ADDR_FAMILY.S_SOCKET_STREAM, SOCKET_TYPE.S_IPPROTO_TCP));
                    byte[] cmd = { 27, (byte)'}', (byte)'R', (byte)'U' };
                    uint written = 0, read = 0;
                    port.WritePort((uint)cmd.Length, ref written, cmd, 1000);
                    // The RU answer is 70 bytes: 17 four-byte counters plus 2 version bytes.
                    Assert.Equal(PortCommError.SUCCESS, port.ReadPort(70, ref read, new byte[70], 5000));
                    printer.Kill();
                    printer.WaitForExit();
                    Assert.Equal(PortCommError.ERROR_DEVICE_OFF, port.ReadPort(70, ref read, new byte[70], 5000));
                }
                // Assert.Single also fails if the open or the first read raised any status event.
                Assert.Equal(StatusEventType.Event_Device_off, Assert.Single(seen));
            }
            finally
            {
                NETPortClass.StatusCallback -= seen.Add;
                // Kills the simulator when an assertion failed before the Kill above was reached.
                if (!printer.HasExited) printer.Kill();
            }
        }
    }
}
