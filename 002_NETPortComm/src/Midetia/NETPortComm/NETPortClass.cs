/*
 * Wraps a native port object from CPortComm.dll so that .NET code can open a named, serial or
 * network port, read and write bytes, and close the port. Each instance allocates and constructs
 * one native object and keeps its pointer; every port call passes that pointer through
 * NativeMethods and turns the native result code into a PortCommError. Dispose destroys and frees
 * the native object. Device status reported by the native library reaches subscribers through one
 * static event that all instances share.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Midetia.NETPortComm
{
    // Types de ports
    public enum PortTypes
    {
        Serial = 0,
        Parallel = 1,
        Usb = 2
    }

    /// <summary>
    /// The member values are cast to uint and passed unchanged as the address-family argument of
    /// the network OpenPort overload.
    /// </summary>
    public enum ADDR_FAMILY
    {
        S_SOCKET_DATAGRAM = 2,
        S_SOCKET_STREAM = 1
    }

    // Codes d'erreur possibles
    public enum PortCommError
    {
        SUCCESS = 0,
        ERROR_PARAM = 1,
        ERROR_DEVICE_OFF = 2,      // Device Off-Line ou déconnecté
        ERROR_GENERIC = 3,
        ERROR_ALREADY_OPEN = 4,
        ERROR_OPEN = 6,
        ERROR_NO_MEMORY = 7,
        ERROR_READ = 8,
        ERROR_READ_TIMEOUT = 5,
        ERROR_WRITE = 9,
        ERROR_DEVICE_NOT_FOUND =10,
    }

    // Paramètres des ports séries
    public enum SERIAL_FLOWCONTROL
    {
        S_FLOW_NONE = 0,
        S_FLOW_XON_XOFF = 1,
        S_FLOW_HARDWARE_PRT100 = 2
    }

    /// <summary>
    /// Each value is the rate itself, so the serial OpenPort passes (uint)Baud directly, for
    /// example 9600 for S_BAUD_9600.
    /// </summary>
    public enum SERIAL_BAUD
    {
        S_BAUD_115200 = 115200,
        S_BAUD_57600 = 57600,
        S_BAUD_38400 = 38400,
        S_BAUD_19200 = 19200,
        S_BAUD_9600 = 9600,
        S_BAUD_4800 = 4800,
        S_BAUD_2400 = 2400,
        S_BAUD_1200 = 1200
    }

    /// <summary>
    /// The values are the bit counts themselves and are passed through as uint.
    /// </summary>
    public enum SERIAL_BITS
    {
        S_BITS_8 = 8,
        S_BITS_7 = 7
    }

    public enum SERIAL_STOP
    {
        S_ONESTOPBIT = 0,
        S_TWOSTOPBITS = 2
    }

    public enum SERIAL_PARITY
    {
        S_NOPARITY = 0,
        S_ODDPARITY = 1,
        S_EVENPARITY = 2
    }

    public class NETPortClass : IDisposable
    {

        #region "Class variables"

        /// <summary>
        /// Points to the native object, or is null if allocation failed or after Dispose; each
        /// method other than SetSerialTimeouts and GetVersion tests it before calling into the
        /// library.
        /// </summary>
        private unsafe CPortComm* m_pCPortComm;

        #endregion

        /// <summary>
        /// Creates the native port object; OpenPort reports ERROR_GENERIC if it could not be made.
        /// </summary>
        public unsafe NETPortClass()
        {
            // Memory comes from the library's own allocator and the constructor runs in place on
            // it; its returned pointer is stored. If the allocation yields null, the field stays
            // null.
            CPortComm* memory = (CPortComm*)NativeMethods.@new((uint)sizeof(CPortComm));
            m_pCPortComm = memory != null ? NativeMethods.CPortComm_Constructor(memory) : null;
        }

        /// <summary>
        /// Hands the status callback to the native half once, before the first port object.
        /// </summary>
        static NETPortClass()
        {
            // The delegate passed is a static readonly field, so it stays reachable while the
            // native side holds it.
            NativeMethods.CPortComm_SetStatusCallback(NativeMethods.StatusCallBack);
        }

        #region Events
        public delegate void StatusEventHandler(Midetia.NETPortComm.StatusEventType status);

        /// <summary>
        /// Static, so a subscriber hears status from every port object, not from one instance.
        /// </summary>
        public static event StatusEventHandler StatusCallback;

        /// <summary>
        /// Public so that NativeMethods.LowLevel_StatusCallBack can fire the event from outside the
        /// class; handlers run on whichever thread calls it.
        /// </summary>
        public static void RaiseStatusEvent(Midetia.NETPortComm.StatusEventType status)
        {

            raise_StatusCallback(status);
        }

        protected static void raise_StatusCallback(Midetia.NETPortComm.StatusEventType status) 
        {

            // The handler is copied to a local so that an unsubscribe between the null test and
            // the call cannot leave a null to invoke.
            StatusEventHandler handler = StatusCallback;
            if (handler != null)
            {

                handler(status);
            }
        }

        #endregion

        /// <summary>
        /// The native object is destroyed and freed together (flags 1), and the field is then
        /// cleared, so a second Dispose finds nothing to free.
        /// </summary>
        private void _Dispose()
        {
            unsafe
            {
                if (m_pCPortComm != null)
                {
                    NativeMethods.CPortComm_DeletingDestructor(m_pCPortComm, 1);
                    m_pCPortComm = null;
                }
            }
        }



        /// <summary>
        /// Maps native result codes to PortCommError, and the numbers do not line up: native 6
        /// becomes ERROR_READ_TIMEOUT (value 5), native 9 becomes ERROR_ALREADY_OPEN (value 4), and
        /// native 1 and 7 both become ERROR_DEVICE_OFF. Any code above 10 becomes ERROR_GENERIC.
        /// </summary>
        private PortCommError ParseError(uint Error)
        {
            PortCommError result;
            switch (Error)
            {
                case 0: 
                        {

                            result = PortCommError.SUCCESS;
                            break;
                        }
                case 1: 
                case 7: 
                        {

                            result = PortCommError.ERROR_DEVICE_OFF;
                            break;
                        }
                case 2: 
                case 3: 
                        {

                            result = PortCommError.ERROR_OPEN;
                            break;
                        }
                case 4: 
                        {

                            result = PortCommError.ERROR_NO_MEMORY;
                            break;
                        }
                case 5: 
                        {

                            result = PortCommError.ERROR_READ;
                            break;
                        }
                case 6: 
                        {

                            result = PortCommError.ERROR_READ_TIMEOUT;
                            break;
                        }
                case 8: 
                        {

                            result = PortCommError.ERROR_WRITE;
                            break;
                        }
                case 9: 
                        {

                            result = PortCommError.ERROR_ALREADY_OPEN;
                            break;
                        }
                case 10: 
                        {

                            result = PortCommError.ERROR_PARAM;
                            break;
                        }
                default: 
                        {

                            result = PortCommError.ERROR_GENERIC;
                            break;
                        }
            }
            return result;
        }

        public unsafe PortCommError OpenPort(string strPort, string strPID)
        {
            PortCommError result;
            if (m_pCPortComm == null)
            {

                result = PortCommError.ERROR_GENERIC;
            }
            else
            {

                // Both strings are copied to unmanaged ANSI memory and freed once the native call
                // returns, so the library can use the pointers only during the call. A null string
                // passes a null pointer.
                IntPtr port = Marshal.StringToHGlobalAnsi(strPort);
                IntPtr pid = Marshal.StringToHGlobalAnsi(strPID);
                uint error = NativeMethods.CPortComm_OpenPort(m_pCPortComm, (sbyte*)port.ToPointer(), (sbyte*)pid.ToPointer());
                Marshal.FreeHGlobal(port);
                Marshal.FreeHGlobal(pid);
                result = ParseError(error);
            }
            return result;
        }


        public unsafe PortCommError OpenPort(string strTCPAddress, int TCPport, ADDR_FAMILY AddrFamily, SOCKET_TYPE SocketType)
        {

            PortCommError result;
            if (m_pCPortComm == null)
            {

                result = PortCommError.ERROR_GENERIC;
            }
            else
            {

                IntPtr address = Marshal.StringToHGlobalAnsi(strTCPAddress);
                // TCPport is cast to uint, so a negative value wraps around; for example, -1
                // arrives as 4294967295.
                uint error = NativeMethods.CPortComm_OpenPort(m_pCPortComm, (sbyte*)address.ToPointer(), (uint)TCPport, (uint)AddrFamily, (uint)SocketType);
                Marshal.FreeHGlobal(address);
                result = ParseError(error);
            }
            return result;
        }

        public unsafe PortCommError OpenPort(string strPort)
        {
            if (m_pCPortComm == null)
                return PortCommError.ERROR_GENERIC;
            IntPtr port = Marshal.StringToHGlobalAnsi(strPort);
            // Single-name overload; it goes to the CPortComm_OpenPortName entry point.
            uint error = NativeMethods.CPortComm_OpenPort(m_pCPortComm, (sbyte*)port.ToPointer());
            Marshal.FreeHGlobal(port);
            return ParseError(error);
        }

        public unsafe PortCommError OpenPort(string strPort, SERIAL_BAUD Baud, SERIAL_PARITY Parity, SERIAL_BITS Bits, SERIAL_STOP Stop, SERIAL_FLOWCONTROL FlowControl, bool Option)
        {
            if (m_pCPortComm == null)
                return PortCommError.ERROR_GENERIC;
            IntPtr port = Marshal.StringToHGlobalAnsi(strPort);
            // The native argument order is baud, bits, parity, stop, which differs from this
            // method's parameter order (Parity before Bits). A call for 9600 baud, 8 bits, no
            // parity and one stop bit sends 9600, 8, 0, 0.
            uint error = NativeMethods.CPortComm_OpenPort(m_pCPortComm, (sbyte*)port.ToPointer(), (uint)Baud, (uint)Bits, (uint)Parity, (uint)Stop, (uint)FlowControl, Option);
            Marshal.FreeHGlobal(port);
            return ParseError(error);
        }

        /// <summary>
        /// Writes Length bytes of Buffer; Transferred tells how many went out.
        /// </summary>
        public unsafe PortCommError WritePort(uint Length, ref uint Transferred, byte[] Buffer, uint Timeout)
        {
            if (m_pCPortComm == null)
                return PortCommError.ERROR_GENERIC;
            // Buffer and Transferred are pinned so that the native side can read the bytes and
            // store the count straight into the caller's variable. Length is not checked against
            // Buffer.Length, so the caller must keep it within the array. A null or empty array
            // gives a null data pointer.
            fixed (byte* data = Buffer)
            fixed (uint* count = &Transferred)
                return ParseError(NativeMethods.CPortComm_Write(m_pCPortComm, Length, count, data, Timeout));
        }

        /// <summary>
        /// Reads up to Length bytes into Buffer; Transferred tells how many came in.
        /// </summary>
        public unsafe PortCommError ReadPort(uint Length, ref uint Transferred, byte[] Buffer, uint Timeout)
        {
            if (m_pCPortComm == null)
                return PortCommError.ERROR_GENERIC;
            // Same pinning as in WritePort; the native side fills Buffer in place and sets
            // Transferred, and Length must not exceed Buffer.Length.
            fixed (byte* data = Buffer)
            fixed (uint* count = &Transferred)
                return ParseError(NativeMethods.CPortComm_Read(m_pCPortComm, Length, count, data, Timeout));
        }

        public unsafe PortCommError ClosePort()
        {

            PortCommError result;
            if (m_pCPortComm == null)
            {

                result = PortCommError.ERROR_GENERIC;
            }
            else
            {

                if (m_pCPortComm != null)
                {

                    // The bool returned by the native close is discarded, so this method reports
                    // SUCCESS whenever the object exists.
                    NativeMethods.CPortComm_ClosePort(m_pCPortComm);
                }
                result = PortCommError.SUCCESS;
            }
            return result;
        }

        public unsafe bool SetSerialTimeouts(uint ReadIntervalTimeout, uint ReadTotalTimeoutMultiplier, uint ReadTotalTimeoutConstant, uint WriteTotalTimeoutMultiplier, uint WriteTotalTimeoutConstant)
        {

            // Returns the native bool unchanged; the five values go through in the order they are
            // received.
            bool result = NativeMethods.CPortComm_SetSerialTimeouts(m_pCPortComm, ReadIntervalTimeout, ReadTotalTimeoutMultiplier, ReadTotalTimeoutConstant, WriteTotalTimeoutMultiplier, WriteTotalTimeoutConstant);
            return result;
        }

        public unsafe bool CheckDeviceConnection(string strPort)
        {
            bool connected;
            if (m_pCPortComm == null)
            {

                connected = false;
            }
            else
            {

                IntPtr port = Marshal.StringToHGlobalAnsi(strPort);
                // The ANSI copy of the port name lives only for this call.
                connected = NativeMethods.CPortComm_CheckDeviceConnection(m_pCPortComm, (sbyte*)port.ToPointer());
                Marshal.FreeHGlobal(port);
            }
            return connected;
        }

        public unsafe void CheckSignals([MarshalAs(UnmanagedType.U1)]bool Action)
        {
            if (m_pCPortComm == null)
            {
            }
            else
            {
                // Action is marshalled as a single byte.
                NativeMethods.CPortComm_CheckSignals(m_pCPortComm, Action);
            }
        }


        public unsafe uint GetVersion()
        {
            // The value comes from managed code and is the same for every instance.
            return NativeMethods.CPortComm_GetVersion(m_pCPortComm);
        }
        #region "IDisposable"

        /// <summary>
        /// With disposing false nothing is released, so the native object is freed only by an
        /// explicit Dispose.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (disposing)
            {

                this._Dispose();
            }
        }

        public void Dispose()
        {




            this.Dispose(true);
            // Suppressing finalization is harmless here, since _Dispose has already released
            // everything.
            GC.SuppressFinalize(this);
        }

        #endregion
    }
}
