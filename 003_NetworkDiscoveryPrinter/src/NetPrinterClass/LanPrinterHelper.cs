using System;
using System.Collections.Generic;
using System.Configuration;
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace NetPrinterClass
{
	/// <summary>
	/// Talks to the printers' LAN interface. Configuration goes over UDP to port 30718: a broadcast
	/// finds the printers and sets an IP by MAC address, unicast datagrams read and write the setup
	/// record and the printer name. Every message starts with 00 00 00 and a command byte; the
	/// printer answers with the command byte + 1. Print data goes over TCP to the printer's port.
	/// </summary>
	public class LanPrinterHelper
	{
		public const int ConfigPort = 30718;
		const byte CmdDiscovery = 0xF6, CmdWriteRecord = 0xFA, CmdSetIP = 0xFC, CmdSetName = 0xFE;
		public const int NameLength = 24;
		public const int IdLength = 16;
		public const int RecordLength = 64;

		/// <summary>Query of setup record 0 (bytes 0..3 IP, 10 host-bit count of the mask,
		/// 16..19 gateway, 24..25 TCP port low byte first).</summary>
		public static readonly byte[] Query_Record_0 = { 0x00, 0x00, 0x00, 0xF8 };

		public class LANPPRINFO
		{
			public string TCPAddr;
			public string MACAddr;
			public int PortNumber;
			public int PrStatus;                // 50 not initialized, 51 initialized
			public string PrinterName;
			public string PrinterID;
		}

		/// <summary>Emulation picked in SelectEmul: PR2, X24 or PPII.</summary>
		public static string Emulation = "PR2";

		public IPAddress TCPAdd;
		public IPAddress SubnetMask;
		public IPAddress Gateway;

		public string EmulSetting
		{
			get { return Emulation; }
		}

		public LanPrinterHelper()
		{
			// Until an adapter is picked, the local address comes from the program's settings.
			string local = null;
			try
			{
				Configuration cfg = ConfigurationManager.OpenExeConfiguration(typeof(LanPrinterHelper).Assembly.Location);
				if (cfg.AppSettings.Settings["LocalAddress"] != null)
					local = cfg.AppSettings.Settings["LocalAddress"].Value;
			}
			catch (ConfigurationErrorsException)
			{
			}
			if (local != null)
				TCPAdd = IPAddress.Parse(local);
		}

		static byte[] Command(byte cmd, int length)
		{
			byte[] msg = new byte[4 + length];
			msg[3] = cmd;
			return msg;
		}

		/// <summary>Sends one datagram and waits up to timeout ms for the answer to it.</summary>
		static byte[] Exchange(IPEndPoint to, byte[] msg, int timeout, bool broadcast)
		{
			using (UdpClient udp = new UdpClient(new IPEndPoint(IPAddress.Any, 0)))
			{
				udp.EnableBroadcast = broadcast;
				udp.Client.ReceiveTimeout = timeout;
				try
				{
					udp.Send(msg, msg.Length, to);
					DateTime end = DateTime.Now.AddMilliseconds(timeout);
					while (DateTime.Now < end)
					{
						IPEndPoint from = null;
						byte[] reply = udp.Receive(ref from);
						if (reply.Length >= 4 && reply[3] == msg[3] + 1)
							return reply;
					}
				}
				catch (SocketException)
				{
				}
			}
			return null;
		}

		static string Text(byte[] buf, int offset, int length)
		{
			return Encoding.ASCII.GetString(buf, offset, length);
		}

		/// <summary>
		/// Broadcasts a discovery and collects the answers for delayMs. A printer already in the
		/// list (same MAC address) is updated, a new one is added. True if any printer answered.
		/// </summary>
		public bool FindPrinter(IPAddress broadcast, List<LANPPRINFO> printers, int delayMs)
		{
			int found = 0;
			using (UdpClient udp = new UdpClient(new IPEndPoint(IPAddress.Any, 0)))
			{
				udp.EnableBroadcast = true;
				byte[] query = Command(CmdDiscovery, 0);
				DateTime end = DateTime.Now.AddMilliseconds(delayMs);
				try
				{
					udp.Send(query, query.Length, new IPEndPoint(broadcast, ConfigPort));
					while (DateTime.Now < end)
					{
						udp.Client.ReceiveTimeout = Math.Max(1, (int)(end - DateTime.Now).TotalMilliseconds);
						IPEndPoint from = null;
						byte[] r = udp.Receive(ref from);
						if (r.Length < 4 + 13 + NameLength + IdLength || r[3] != CmdDiscovery + 1)
							continue;
						LANPPRINFO info = new LANPPRINFO();
						info.TCPAddr = new IPAddress(new byte[] { r[4], r[5], r[6], r[7] }).ToString();
						info.MACAddr = BitConverter.ToString(r, 8, 6);
						info.PortNumber = r[14] | (r[15] << 8);
						info.PrStatus = r[16];
						info.PrinterName = Text(r, 17, NameLength);
						info.PrinterID = Text(r, 17 + NameLength, IdLength);
						int i = printers.FindIndex(p => p.MACAddr == info.MACAddr);
						if (i >= 0)
							printers[i] = info;
						else
							printers.Add(info);
						found++;
					}
				}
				catch (SocketException)
				{
				}
			}
			return found > 0;
		}

		/// <summary>Reads setup record 0 of the printer at ip into reply.</summary>
		public bool QuerySetupRecord(IPAddress ip, ref byte[] reply, byte[] query)
		{
			byte[] r = Exchange(new IPEndPoint(ip, ConfigPort), (byte[])query.Clone(), 1000, false);
			if (r == null || r.Length < 4 + RecordLength)
				return false;
			reply = new byte[RecordLength];
			Array.Copy(r, 4, reply, 0, RecordLength);
			return true;
		}

		/// <summary>Writes setup record 0; the printer applies it at once.</summary>
		public bool WriteSetupRecord(IPAddress ip, byte[] record)
		{
			byte[] msg = Command(CmdWriteRecord, RecordLength);
			Array.Copy(record, 0, msg, 4, Math.Min(record.Length, RecordLength));
			return Exchange(new IPEndPoint(ip, ConfigPort), msg, 1000, false) != null;
		}

		/// <summary>
		/// Broadcasts a new IP address for the printer with the given MAC address (0.0.0.0 lets
		/// the printer take one by DHCP). Returns the text for the status bar.
		/// </summary>
		public string WriteIPAdd(IPAddress ip, string mac, IPAddress broadcast)
		{
			string hex = mac.Replace("-", "").Replace(":", "");
			if (hex.Length != 12)
				return "Invalid MAC address";
			byte[] msg = Command(CmdSetIP, 10);
			for (int i = 0; i < 6; i++)
				msg[4 + i] = Convert.ToByte(hex.Substring(2 * i, 2), 16);
			Array.Copy(ip.GetAddressBytes(), 0, msg, 10, 4);
			if (Exchange(new IPEndPoint(broadcast, ConfigPort), msg, 2000, true) == null)
				return "No answer from printer " + mac;
			return "IP Address " + ip + " written";
		}

		/// <summary>Writes the printer name (24 characters at most) to the printer at
		/// helper.TCPAdd; the printer counts as initialized from then on.</summary>
		public bool WritePrinterName(LanPrinterHelper helper, string name)
		{
			if (name.Length > NameLength)
				return false;
			byte[] msg = Command(CmdSetName, NameLength);
			Encoding.ASCII.GetBytes(name, 0, name.Length, msg, 4);
			return Exchange(new IPEndPoint(helper.TCPAdd, ConfigPort), msg, 1000, false) != null;
		}

		/// <summary>Sends raw data to the printer's TCP port.</summary>
		public bool WriteToIpAddress(IPAddress ip, int port, byte[] data, int timeout)
		{
			try
			{
				using (TcpClient tcp = new TcpClient())
				{
					if (!tcp.ConnectAsync(ip, port).Wait(timeout))
						return false;
					tcp.SendTimeout = timeout;
					tcp.GetStream().Write(data, 0, data.Length);
				}
				return true;
			}
			catch (Exception ex) when (ex is SocketException || ex is AggregateException || ex is System.IO.IOException)
			{
				return false;
			}
		}
	}
}
