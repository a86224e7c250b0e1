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

        private unsafe CPortComm* m_pCPortComm;

        #endregion

        /// <summary>
        /// Creates the native port object; OpenPort reports ERROR_GENERIC if it could not be made.
        /// </summary>
        public unsafe NETPortClass()
        {
            CPortComm* v0 = (CPortComm*)Module1.@new((uint)sizeof(CPortComm));
            m_pCPortComm = v0 != null ? Module1.CPortComm_Constructor(v0) : null;
        }

        /// <summary>
        /// Hands the status callback to the native half once, before the first port object.
        /// </summary>
        static NETPortClass()
        {
            Module1.CPortComm_SetStatusCallback(Module1.StatusCallBack);
        }

        #region Events
        public delegate void StatusEventHandler(Midetia.NETPortComm.StatusEventType status);

        /// <summary>
        /// The event is static, so every subscriber hears status changes from any port instance.
        /// </summary>
        public static event StatusEventHandler StatusCallback;

        public static void RaiseStatusEvent(Midetia.NETPortComm.StatusEventType status)
        {

            raise_StatusCallback(status);
        }

        protected static void raise_StatusCallback(Midetia.NETPortComm.StatusEventType value0) 
        {

            StatusEventHandler v0 = null;

            // The handler is copied to a local first, so an unsubscribe on another thread cannot
            // null it between the check and the call.
            v0 = StatusCallback;
            if ((object)v0 != null)
            {

                v0(value0);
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
                    // Only an explicit Dispose releases the native object. Dispose(false) does
                    // nothing, and no finalizer is declared.
                    Module1.CPortComm_DeletingDestructor(m_pCPortComm, 1);
                    m_pCPortComm = null;
                }
            }
        }



        private PortCommError ParseError(uint Error)
        {
            PortCommError v0;
            // Native codes do not line up with PortCommError values. For example native 5 becomes
            // ERROR_READ (8) and native 6 becomes ERROR_READ_TIMEOUT (5). Enum values must never
            // be cast straight from the native code.
            switch ((int)(Error))
            {
                case (int)(0): 
                        {

                            v0 = PortCommError.SUCCESS;
                            break;
                        }
                // Native 1 and 7 both mean the device is off-line, and native 2 and 3 both mean
                // the open failed.
                case (int)(1): 
                case (int)(7): 
                        {

                            v0 = PortCommError.ERROR_DEVICE_OFF;
                            break;
                        }
                case (int)(2): 
                case (int)(3): 
                        {

                            v0 = PortCommError.ERROR_OPEN;
                            break;
                        }
                case (int)(4): 
                        {

                            v0 = PortCommError.ERROR_NO_MEMORY;
                            break;
                        }
                case (int)(5): 
                        {

                            v0 = PortCommError.ERROR_READ;
                            break;
                        }
                case (int)(6): 
                        {

                            v0 = PortCommError.ERROR_READ_TIMEOUT;
                            break;
                        }
                case (int)(8): 
                        {

                            v0 = PortCommError.ERROR_WRITE;
                            break;
                        }
                case (int)(9): 
                        {

                            v0 = PortCommError.ERROR_ALREADY_OPEN;
                            break;
                        }
                case (int)(10): 
                        {

                            v0 = PortCommError.ERROR_PARAM;
                            break;
                        }
                // Any code outside 0 to 10 is reported as ERROR_GENERIC rather than throwing.
                default: 
                        {

                            v0 = PortCommError.ERROR_GENERIC;
                            break;
                        }
            }
            return v0;
        }

        public unsafe PortCommError OpenPort(string strPort, string strPID)
        {
            sbyte* v0;
            sbyte* v1;
            uint v2 = 3;
            nint v3;
            nint v4;
            PortCommError v5;
            // Without a native object there is nothing to open, so the call reports ERROR_GENERIC
            // instead of touching a null pointer.
            if (m_pCPortComm == null)
            {

                v5 = PortCommError.ERROR_GENERIC;
            }
            else
            {

                IntPtr v6;
                // Both strings are copied to unmanaged ANSI memory, so characters outside the
                // current code page are lost. Each copy is freed right after the native call. An
                // exception between allocation and free would leak it, since there is no
                // try/finally.
                IntPtr v7 = Marshal.StringToHGlobalAnsi(strPort);
                v1 = (sbyte*)v7.ToPointer();
                v6 = Marshal.StringToHGlobalAnsi(strPID);
                v0 = (sbyte*)v6.ToPointer();
                v2 = Module1.CPortComm_OpenPort(m_pCPortComm, v1, v0);
                v4 = new IntPtr(v1);
                Marshal.FreeHGlobal(v4);
                v3 = new IntPtr(v0);
                Marshal.FreeHGlobal(v3);
                v5 = ParseError(v2);
            }
            return v5;
        }


        public unsafe PortCommError OpenPort(string strTCPAddress, int TCPport, ADDR_FAMILY AddrFamily, SOCKET_TYPE SocketType)
        {

            sbyte* v0;
            uint v2 = 3;
            nint v3;
            PortCommError v4;
            if (m_pCPortComm == null)
            {

                v4 = PortCommError.ERROR_GENERIC;
            }
            else
            {

                IntPtr v5 = Marshal.StringToHGlobalAnsi(strTCPAddress);
                v0 = (sbyte*)v5.ToPointer();
                // TCPport is cast to uint, so a negative port number arrives at the native side as
                // a large unsigned value.
                v2 = Module1.CPortComm_OpenPort(m_pCPortComm, v0, (uint)TCPport, (uint)AddrFamily, (uint)SocketType);
                v3 = new IntPtr(v0);
                Marshal.FreeHGlobal(v3);
                v4 = ParseError(v2);
            }
            return v4;
        }

        public unsafe PortCommError OpenPort(string strPort)
        {
            if (m_pCPortComm == null)
                return PortCommError.ERROR_GENERIC;
            IntPtr v0 = Marshal.StringToHGlobalAnsi(strPort);
            uint v1 = Module1.CPortComm_OpenPort(m_pCPortComm, (sbyte*)v0.ToPointer());
            Marshal.FreeHGlobal(v0);
            return ParseError(v1);
        }

        public unsafe PortCommError OpenPort(string strPort, SERIAL_BAUD Baud, SERIAL_PARITY Parity, SERIAL_BITS Bits, SERIAL_STOP Stop, SERIAL_FLOWCONTROL FlowControl, bool Option)
        {
            if (m_pCPortComm == null)
                return PortCommError.ERROR_GENERIC;
            IntPtr v0 = Marshal.StringToHGlobalAnsi(strPort);
            uint v1 = Module1.CPortComm_OpenPort(m_pCPortComm, (sbyte*)v0.ToPointer(), (uint)Baud, (uint)Bits, (uint)Parity, (uint)Stop, (uint)FlowControl, Option);
            Marshal.FreeHGlobal(v0);
            return ParseError(v1);
        }

        /// <summary>
        /// Writes Length bytes of Buffer; Transferred tells how many went out.
        /// </summary>
        public unsafe PortCommError WritePort(uint Length, ref uint Transferred, byte[] Buffer, uint Timeout)
        {
            if (m_pCPortComm == null)
                return PortCommError.ERROR_GENERIC;
            fixed (byte* v0 = Buffer)
            fixed (uint* v1 = &Transferred)
                return ParseError(Module1.CPortComm_Write(m_pCPortComm, Length, v1, v0, Timeout));
        }

        /// <summary>
        /// Reads up to Length bytes into Buffer; Transferred tells how many came in.
        /// </summary>
        public unsafe PortCommError ReadPort(uint Length, ref uint Transferred, byte[] Buffer, uint Timeout)
        {
            if (m_pCPortComm == null)
                return PortCommError.ERROR_GENERIC;
            fixed (byte* v0 = Buffer)
            fixed (uint* v1 = &Transferred)
                return ParseError(Module1.CPortComm_Read(m_pCPortComm, Length, v1, v0, Timeout));
        }

        public unsafe PortCommError ClosePort()
        {

            PortCommError v0;
            if (m_pCPortComm == null)
            {

                v0 = PortCommError.ERROR_GENERIC;
            }
            else
            {

                // ClosePort returns SUCCESS whatever the native close reports; that boolean result
                // is discarded.
                if (m_pCPortComm != null)
                {

                    bool v1 = Module1.CPortComm_ClosePort(m_pCPortComm);
                }
                v0 = PortCommError.SUCCESS;
            }
            return v0;
        }

        public unsafe bool SetSerialTimeouts(uint ReadIntervalTimeout, uint ReadTotalTimeoutMultiplier, uint ReadTotalTimeoutConstant, uint WriteTotalTimeoutMultiplier, uint WriteTotalTimeoutConstant)
        {

            // This call has no null guard, unlike the other methods, so the native pointer is
            // passed through as is.
            bool result = Module1.CPortComm_SetSerialTimeouts(m_pCPortComm, ReadIntervalTimeout, ReadTotalTimeoutMultiplier, ReadTotalTimeoutConstant, WriteTotalTimeoutMultiplier, WriteTotalTimeoutConstant);
            return result;
        }

        public unsafe bool CheckDeviceConnection(string strPort)
        {
            sbyte* v0;
            IntPtr v1;
            bool v2;
            if (m_pCPortComm == null)
            {

                v2 = false;
            }
            else
            {

                IntPtr v3 = Marshal.StringToHGlobalAnsi(strPort);
                v0 = (sbyte*)v3.ToPointer();
                v2 = Module1.CPortComm_CheckDeviceConnection(m_pCPortComm, v0);
                v1 = new IntPtr(v0);
                Marshal.FreeHGlobal(v1);
            }
            return v2;
        }

        public unsafe void CheckSignals([MarshalAs(UnmanagedType.U1)]bool Action)
        {
            if (m_pCPortComm == null)
            {
            }
            else
            {
                Module1.CPortComm_CheckSignals(m_pCPortComm, Action);
            }
        }


        public unsafe uint GetVersion()
        {
            uint v0 = Module1.CPortComm_GetVersion(m_pCPortComm);
            return v0;
        }
        #region "IDisposable"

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
            // Suppressing finalization is harmless here, since no finalizer is declared.
            GC.SuppressFinalize(this);
        }

        #endregion
    }
}
