using System;
using System.Net;

namespace NetPrinterClass
{
	public static class UtilityClass
	{
		/// <summary>Broadcast address of the subnet: the address with every host bit set.</summary>
		public static IPAddress GetBroadcastAddress(IPAddress address, IPAddress subnetMask)
		{
			byte[] ip = address.GetAddressBytes();
			byte[] mask = subnetMask.GetAddressBytes();
			if (ip.Length != mask.Length)
				throw new ArgumentException("Lengths of IP address and subnet mask do not match.");
			byte[] broadcast = new byte[ip.Length];
			for (int i = 0; i < broadcast.Length; i++)
				broadcast[i] = (byte)(ip[i] | (mask[i] ^ 255));
			return new IPAddress(broadcast);
		}
	}
}
