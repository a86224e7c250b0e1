// Stands in for the LAN interface of PR2 printers, for NetworkDiscoveryPrinter. Several printers
// live in one process, each on its own loopback address, and answer from their own state:
//   UDP 30718, broadcast: 00 00 00 F6          -> F7 + IP, MAC, TCP port (low byte first),
//                                                 status (50 not initialized, 51 initialized),
//                                                 name (24 bytes), printer ID (16 bytes)
//                         00 00 00 FC MAC IP   -> the printer with that MAC takes the IP
//                                                 (0.0.0.0: a DHCP lease from 127.0.1.x), FD
//   UDP 30718, unicast:   00 00 00 F8          -> F9 + setup record (64 bytes: 0..3 IP,
//                                                 10 host bits of the mask, 16..19 gateway,
//                                                 24..25 TCP port)
//                         00 00 00 FA + record -> applies the record, FB
//                         00 00 00 FE + name   -> sets the name, the printer is initialized, FF
//   TCP on its IP and port: print data, kept as one page per connection and shown on the console.
// Start: LanPrinterSim.exe [IP,port ...] (without arguments: 127.0.0.1,9100 127.0.0.2,10001).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace LanPrinterSim
{
    public class SimPrinter
    {
        public byte[] Mac;
        public string Name = "";
        public string Id;
        public bool Initialized;
        public readonly byte[] Record = new byte[64];
        public readonly List<string> Pages = new List<string>();
        internal UdpClient Udp;
        internal TcpListener Tcp;

        public IPAddress Ip => new IPAddress(Record.Take(4).ToArray());
        public int Port => Record[24] | (Record[25] << 8);
        public int HostBits => Record[10];
        public IPAddress Gateway => new IPAddress(Record.Skip(16).Take(4).ToArray());
    }

    public class PrinterNet : IDisposable
    {
        public const int ConfigPort = 30718;
        public readonly List<SimPrinter> Printers = new List<SimPrinter>();
        private UdpClient shared;
        private int leases;
        private volatile bool stopped;

        public SimPrinter Add(string ip, int port)
        {
            int n = Printers.Count + 1;
            SimPrinter p = new SimPrinter { Mac = new byte[] { 0x02, 0x50, 0x52, 0x00, 0x00, (byte)n }, Id = "PR2-LAN-" + n.ToString("0000") };
            IPAddress.Parse(ip).GetAddressBytes().CopyTo(p.Record, 0);
            p.Record[10] = 8;
            p.Record[24] = (byte)port;
            p.Record[25] = (byte)(port >> 8);
            Printers.Add(p);
            return p;
        }

        public void Start()
        {
            shared = Bind(IPAddress.Any);
            Run(() => Receive(shared, null));
            foreach (SimPrinter p in Printers)
                Open(p);
        }

        public void Dispose()
        {
            stopped = true;
            shared?.Close();
            foreach (SimPrinter p in Printers)
                Close(p);
        }

        private static void Run(ThreadStart work) => new Thread(work) { IsBackground = true }.Start();

        private static UdpClient Bind(IPAddress ip)
        {
            UdpClient udp = new UdpClient();
            udp.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
            udp.Client.Bind(new IPEndPoint(ip, ConfigPort));
            return udp;
        }

        private void Open(SimPrinter p)
        {
            UdpClient udp = p.Udp = Bind(p.Ip);
            Run(() => Receive(udp, p));
            TcpListener tcp = p.Tcp = new TcpListener(p.Ip, p.Port);
            tcp.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
            tcp.Start();
            Run(() => Print(tcp, p));
        }

        private static void Close(SimPrinter p)
        {
            p.Udp?.Close();
            p.Tcp?.Stop();
        }

        // The shared socket (printer null) gets the broadcasts, each printer's socket its unicasts.
        private void Receive(UdpClient udp, SimPrinter printer)
        {
            while (!stopped)
            {
                IPEndPoint from = null;
                byte[] m;
                try { m = udp.Receive(ref from); }
                catch (Exception) { return; }
                if (m.Length < 4 || m[0] != 0 || m[1] != 0 || m[2] != 0)
                    continue;
                lock (Printers)
                {
                    if (printer == null)
                        Broadcast(m, from);
                    else if (printer.Udp == udp)
                        Unicast(printer, m, from);
                }
            }
        }

        private static void Reply(SimPrinter p, byte cmd, byte[] data, IPEndPoint to)
        {
            byte[] r = new byte[4 + data.Length];
            r[3] = cmd;
            data.CopyTo(r, 4);
            p.Udp.Send(r, r.Length, to);
        }

        private static byte[] Padded(string s, int length)
        {
            byte[] b = new byte[length];
            Encoding.ASCII.GetBytes(s, 0, Math.Min(s.Length, length), b, 0);
            return b;
        }

        private void Broadcast(byte[] m, IPEndPoint from)
        {
            if (m[3] == 0xF6)
                foreach (SimPrinter p in Printers)
                {
                    byte[] info = p.Record.Take(4).Concat(p.Mac).Concat(new byte[] { p.Record[24], p.Record[25], (byte)(p.Initialized ? 51 : 50) })
                        .Concat(Padded(p.Name, 24)).Concat(Padded(p.Id, 16)).ToArray();
                    Reply(p, 0xF7, info, from);
                }
            if (m[3] == 0xFC && m.Length >= 14)
                foreach (SimPrinter p in Printers.Where(p => p.Mac.SequenceEqual(m.Skip(4).Take(6))).ToList())
                {
                    Reply(p, 0xFD, new byte[0], from);
                    byte[] record = (byte[])p.Record.Clone();
                    Array.Copy(m, 10, record, 0, 4);
                    Apply(p, record);
                }
        }

        private void Unicast(SimPrinter p, byte[] m, IPEndPoint from)
        {
            switch (m[3])
            {
                case 0xF8:
                    Reply(p, 0xF9, p.Record, from);
                    break;
                case 0xFA:
                    if (m.Length < 4 + 64) return;
                    Reply(p, 0xFB, new byte[0], from);
                    Apply(p, m.Skip(4).Take(64).ToArray());
                    break;
                case 0xFE:
                    if (m.Length < 4 + 24) return;
                    p.Name = Encoding.ASCII.GetString(m, 4, 24).TrimEnd('\0');
                    p.Initialized = true;
                    Reply(p, 0xFF, new byte[0], from);
                    break;
            }
        }

        // A new address or port takes effect at once: the printer's sockets move there. An address
        // or port that can't be bound is refused: the printer stays where it was.
        private void Apply(SimPrinter p, byte[] record)
        {
            if (record.Take(4).All(b => b == 0))
                new byte[] { 127, 0, 1, (byte)++leases }.CopyTo(record, 0);
            bool move = !record.Take(4).SequenceEqual(p.Record.Take(4)) || record[24] != p.Record[24] || record[25] != p.Record[25];
            if (move)
                Close(p);
            byte[] old = (byte[])p.Record.Clone();
            record.CopyTo(p.Record, 0);
            try
            {
                if (move)
                    Open(p);
            }
            catch (SocketException e)
            {
                Console.WriteLine("{0}: {1} refused: {2}", p.Id, p.Ip, e.Message);
                Close(p);
                old.CopyTo(p.Record, 0);
                Open(p);
            }
            Console.WriteLine("{0}: IP {1}, host bits {2}, gateway {3}, port {4}", p.Id, p.Ip, p.HostBits, p.Gateway, p.Port);
        }

        private static void Print(TcpListener tcp, SimPrinter p)
        {
            while (true)
            {
                TcpClient client;
                try { client = tcp.AcceptTcpClient(); }
                catch (Exception) { return; }
                using (client)
                using (MemoryStream page = new MemoryStream())
                {
                    client.GetStream().CopyTo(page);
                    string text = Encoding.ASCII.GetString(page.ToArray());
                    lock (p.Pages)
                        p.Pages.Add(text);
                    Console.WriteLine("{0} printed: {1}", p.Id, text);
                }
            }
        }
    }

    public static class Program
    {
        public static void Main(string[] args)
        {
            if (args.Length == 0)
                args = new[] { "127.0.0.1,9100", "127.0.0.2,10001" };
            PrinterNet net = new PrinterNet();
            foreach (string a in args)
            {
                string[] f = a.Split(',');
                net.Add(f[0], f.Length > 1 ? int.Parse(f[1]) : 9100);
            }
            net.Start();
            foreach (SimPrinter p in net.Printers)
                Console.WriteLine("{0} ({1}) on {2}, port {3}", p.Id, BitConverter.ToString(p.Mac), p.Ip, p.Port);
            Thread.Sleep(Timeout.Infinite);
        }
    }
}
