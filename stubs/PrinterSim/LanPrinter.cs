// Stands in for a PR2 printer reached over the LAN, for the maintenance commands that PR2MaintTool
// sends through NETPortComm. It listens on 127.0.0.1 only and answers from its own state:
//   ESC } R U                    -> 17 counters, 4 bytes each, most significant first, + 2 version bytes
//   ESC } W U v1 v0 n + 5 bytes  -> resets counter n (1..17) when v1 v0 are its version bytes, reversed
//   ESC } Z F / ESC } Z U        -> factory ID / device ID, 12 bytes padded with NUL
//   ESC } I F / ESC } I U + 12   -> writes the factory ID / device ID
//   ESC } a                      -> firmware reply "}a<release>;<version>;PNS<n>;", then its
//                                   status block, which the printer hands to the next host read
//                                   (it goes out when the next connection opens)
// Other bytes are taken as print data and ignored. Start: PrinterSim.exe [INI file], where the
// INI's [LAN_SETTING] TCP_PORT gives the port (9100 without one).
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace PrinterSim
{
    public class LanPrinter : IDisposable
    {
        public readonly uint[] Counters = new uint[17];
        public readonly byte[] Version = { 0x02, 0xC8 };
        public string FactoryId = "PR2F0001";
        public string DeviceId = "DEV-01";
        public string Firmware = "1.02;3;PNS45";

        private byte[] later;
        private readonly TcpListener listener;
        private Thread thread;

        public LanPrinter(int port)
        {
            for (int i = 0; i < Counters.Length; i++)
                Counters[i] = (uint)(1000 * (i + 1) + i);
            listener = new TcpListener(IPAddress.Loopback, port);
        }

        public int Port => ((IPEndPoint)listener.LocalEndpoint).Port;

        public void Start()
        {
            listener.Start();
            thread = new Thread(Serve) { IsBackground = true, Name = "LanPrinter" };
            thread.Start();
        }

        public void Dispose()
        {
            listener.Stop();
        }

        // One host at a time, as the printer's single LAN channel.
        private void Serve()
        {
            while (true)
            {
                TcpClient client;
                try { client = listener.AcceptTcpClient(); }
                catch (SocketException) { return; }
                catch (ObjectDisposedException) { return; }
                using (client)
                {
                    try { Talk(client.GetStream()); }
                    catch (IOException) { }
                }
            }
        }

        private void Talk(NetworkStream stream)
        {
            lock (this)
            {
                if (later != null) stream.Write(later, 0, later.Length);
                later = null;
            }
            var pending = new MemoryStream();
            var buff = new byte[4096];
            int n;
            while ((n = stream.Read(buff, 0, buff.Length)) > 0)
            {
                pending.Write(buff, 0, n);
                byte[] data = pending.ToArray();
                int used = Execute(data, stream);
                pending = new MemoryStream();
                pending.Write(data, used, data.Length - used);
            }
        }

        // Runs the complete commands at the start of data and tells how many bytes it took.
        private int Execute(byte[] data, Stream host)
        {
            int p = 0;
            while (p < data.Length)
            {
                if (data[p] != 27) { p++; continue; }
                if (data.Length - p < 3) break;
                if (data[p + 1] != (byte)'}') { p++; continue; }
                int len = CommandLength(data, p);
                if (len == 0) { p++; continue; }
                if (data.Length - p < len) break;
                byte[] reply = Answer(data, p);
                if (reply != null) host.Write(reply, 0, reply.Length);
                p += len;
            }
            return p;
        }

        private static int CommandLength(byte[] d, int p)
        {
            char c = (char)d[p + 2];
            if (c == 'a') return 3;
            if (d.Length - p < 4) return 4;
            string cmd = "" + c + (char)d[p + 3];
            switch (cmd)
            {
                case "RU": case "ZF": case "ZU": return 4;
                case "WU": return 12;
                case "IF": case "IU": return 16;
                default: return 0;
            }
        }

        private byte[] Answer(byte[] d, int p)
        {
            lock (this)
            {
                if (d[p + 2] == (byte)'a')
                {
                    later = Encoding.ASCII.GetBytes("FACTORY ID " + FactoryId + "\r\nDEVICE ID " + DeviceId + "\r\n");
                    return Encoding.ASCII.GetBytes("}a" + Firmware + ";");
                }
                switch ("" + (char)d[p + 2] + (char)d[p + 3])
                {
                    case "RU":
                        var r = new byte[70];
                        for (int i = 0; i < 17; i++)
                        {
                            r[4 * i] = (byte)(Counters[i] >> 24);
                            r[4 * i + 1] = (byte)(Counters[i] >> 16);
                            r[4 * i + 2] = (byte)(Counters[i] >> 8);
                            r[4 * i + 3] = (byte)Counters[i];
                        }
                        r[68] = Version[0];
                        r[69] = Version[1];
                        return r;
                    case "WU":
                        int k = d[p + 6];
                        if (d[p + 4] == Version[1] && d[p + 5] == Version[0] && k >= 1 && k <= 17)
                            Counters[k - 1] = 0;
                        return null;
                    case "ZF": return Field(FactoryId);
                    case "ZU": return Field(DeviceId);
                    case "IF": FactoryId = Text(d, p + 4); return null;
                    case "IU": DeviceId = Text(d, p + 4); return null;
                }
                return null;
            }
        }

        private static byte[] Field(string s)
        {
            var f = new byte[12];
            Encoding.ASCII.GetBytes(s, 0, Math.Min(s.Length, 12), f, 0);
            return f;
        }

        private static string Text(byte[] d, int start)
        {
            int end = Array.IndexOf(d, (byte)0, start, 12);
            return Encoding.ASCII.GetString(d, start, (end < 0 ? start + 12 : end) - start);
        }

        public static int Main(string[] args)
        {
            int port = 9100;
            if (args.Length > 0)
            {
                string section = "";
                foreach (string line in File.ReadAllLines(args[0]))
                {
                    string l = line.Trim();
                    if (l.StartsWith("[")) section = l.Trim('[', ']');
                    else if (section == "LAN_SETTING" && l.StartsWith("TCP_PORT="))
                        port = int.Parse(l.Substring(9));
                }
            }
            using (var printer = new LanPrinter(port))
            {
                printer.Start();
                Console.WriteLine("PR2 LAN printer stand-in on 127.0.0.1:" + printer.Port + " (Ctrl+C ends)");
                Thread.Sleep(Timeout.Infinite);
            }
            return 0;
        }
    }
}
