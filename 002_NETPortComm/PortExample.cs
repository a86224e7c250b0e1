// A short use of the NETPortComm library (see the README): reads the maintenance counters of the
// PR2 on the LAN (PrinterSim, 127.0.0.1:9100) and asks whether it is still connected.
using System;
using Midetia.NETPortComm;

class PortExample
{
    static void Main()
    {
        NETPortClass.StatusCallback += status => Console.WriteLine("Status event: " + status);
        using (var port = new NETPortClass())
        {
            Console.WriteLine("OpenPort: " + port.OpenPort("127.0.0.1", 9100, ADDR_FAMILY.S_SOCKET_STREAM, SOCKET_TYPE.S_IPPROTO_TCP));
            byte[] cmd = { 27, (byte)'}', (byte)'R', (byte)'U' };
            uint written = 0, read = 0;
            Console.WriteLine("WritePort: " + port.WritePort((uint)cmd.Length, ref written, cmd, 1000) + ", " + written + " bytes");
            var reply = new byte[70];
            Console.WriteLine("ReadPort: " + port.ReadPort((uint)reply.Length, ref read, reply, 5000) + ", " + read + " bytes");
            Console.Write("Counters:");
            for (int i = 0; i < 17; i++)
                Console.Write(" " + (reply[4 * i] << 24 | reply[4 * i + 1] << 16 | reply[4 * i + 2] << 8 | reply[4 * i + 3]));
            Console.WriteLine();
            Console.WriteLine("Version bytes: " + reply[68].ToString("X2") + " " + reply[69].ToString("X2"));
            Console.WriteLine("CheckDeviceConnection: " + port.CheckDeviceConnection("LAN"));
            Console.WriteLine("ClosePort: " + port.ClosePort());
        }
    }
}
