/// <summary>
/// Declares the imports from CPortComm.dll and kernel32's Sleep, together with a few managed
/// helpers that NETPortClass calls as if they were native. The four CPortComm_OpenPort overloads
/// share one managed name but bind to separate entry points through EntryPoint, and C# overload
/// resolution chooses among them by parameter list. A native object's life runs through
/// CPortComm_new, a constructor, and later CPortComm_DeletingDestructor, which calls the destructor
/// and CPortComm_delete. Status from the library comes back through a delegate that is registered
/// once and forwarded as a NETPortClass event.
/// </summary>
internal class NativeMethods
{
    /// <summary>
    /// Blocks the calling thread for the given milliseconds, using the StdCall convention.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint = "Sleep", SetLastError = true, CallingConvention = System.Runtime.InteropServices.CallingConvention.StdCall), System.Security.SuppressUnmanagedCodeSecurity]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged)]
    public static extern void Sleep(uint milliseconds);

    /// <summary>
    /// Each bool marked U1 crosses as one byte rather than the four-byte default.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_CheckSignals"), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe void CPortComm_CheckSignals(CPortComm* portComm, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)] bool action);

    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_CheckDeviceConnection"), System.Security.SuppressUnmanagedCodeSecurity]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    public static extern unsafe bool CPortComm_CheckDeviceConnection(CPortComm* portComm, sbyte* port);

    /// <summary>
    /// Writes the five timeout values through the pointers it receives; the result tells whether it
    /// succeeded.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_GetSerialTimeouts"), System.Security.SuppressUnmanagedCodeSecurity]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    public static extern unsafe bool CPortComm_GetSerialTimeouts(CPortComm* portComm, uint* readIntervalTimeout, uint* readTotalTimeoutMultiplier, uint* readTotalTimeoutConstant, uint* writeTotalTimeoutMultiplier, uint* writeTotalTimeoutConstant);

    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_SetSerialTimeouts"), System.Security.SuppressUnmanagedCodeSecurity]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    public static extern unsafe bool CPortComm_SetSerialTimeouts(CPortComm* portComm, uint readIntervalTimeout, uint readTotalTimeoutMultiplier, uint readTotalTimeoutConstant, uint writeTotalTimeoutMultiplier, uint writeTotalTimeoutConstant);

    /// <summary>
    /// Takes a port type, an ANSI filter and a list structure that the native side fills.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_GetPortList"), System.Security.SuppressUnmanagedCodeSecurity]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    public static extern unsafe bool CPortComm_GetPortList(CPortComm* portComm, int portType, sbyte* filter, PORT_INFO_LIST* portList);

    /// <summary>
    /// Read and Write return a raw native code, which NETPortClass.ParseError translates.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_Read"), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint CPortComm_Read(CPortComm* portComm, uint length, uint* transferred, byte* buffer, uint timeout);

    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_Write"), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint CPortComm_Write(CPortComm* portComm, uint length, uint* transferred, byte* buffer, uint timeout);

    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_ClosePort"), System.Security.SuppressUnmanagedCodeSecurity]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    public static extern unsafe bool CPortComm_ClosePort(CPortComm* portComm);

    /// <summary>
    /// This entry point is chosen by the (port, pid) parameter list.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_OpenPortPid"), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint CPortComm_OpenPort(CPortComm* portComm, sbyte* port, sbyte* pid);

    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_OpenPortNet"), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint CPortComm_OpenPort(CPortComm* portComm, sbyte* address, uint tcpPort, uint addrFamily, uint socketType);

    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_OpenPortSerial"), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint CPortComm_OpenPort(CPortComm* portComm, sbyte* port, uint baud, uint bits, uint parity, uint stop, uint flowControl, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)] bool option);

    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_OpenPortName"), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe uint CPortComm_OpenPort(CPortComm* portComm, sbyte* port);

    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_Destructor"), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe void CPortComm_Destructor(CPortComm* portComm);

    /// <summary>
    /// Variant of the constructor that takes an extra uint; it also returns the pointer it
    /// constructed.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_ConstructorValue"), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe CPortComm* CPortComm_Constructor(CPortComm* portComm, uint value);

    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_Constructor"), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe CPortComm* CPortComm_Constructor(CPortComm* portComm);

    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_delete", SetLastError = true, CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe void delete(void* pointer);

    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_new", SetLastError = true, CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern unsafe void* @new(uint size);

    internal static unsafe uint CPortComm_GetVersion(CPortComm* portComm)
    {
        return 2010u;
    }

    /// <summary>
    /// Only status 1 is forwarded, as Event_Device_off; all other values are dropped.
    /// </summary>
    internal static void LowLevel_StatusCallBack(int status)
    {
        if (status == 1)
        {
            Midetia.NETPortComm.NETPortClass.RaiseStatusEvent(Midetia.NETPortComm.StatusEventType.Event_Device_off);
        }
    }

    /// <summary>
    /// The native half calls LowLevel_StatusCallBack through this delegate, which the field keeps
    /// alive for as long as the library is loaded.
    /// </summary>
    internal delegate void StatusCallBackHandler(int status);

    /// <summary>
    /// Holding the delegate in a static readonly field stops the garbage collector from reclaiming
    /// it while native code keeps the function pointer.
    /// </summary>
    internal static readonly StatusCallBackHandler StatusCallBack = LowLevel_StatusCallBack;

    /// <summary>
    /// The delegate is marshalled to a function pointer when it is passed in.
    /// </summary>
    [System.Runtime.InteropServices.DllImport("CPortComm.dll", EntryPoint = "CPortComm_SetStatusCallback"), System.Security.SuppressUnmanagedCodeSecurity]
    public static extern void CPortComm_SetStatusCallback(StatusCallBackHandler callBack);

    /// <summary>
    /// Runs the destructor, then frees the memory if bit 0 of flags is set, and returns the same
    /// pointer either way. With flags 1 the object is destroyed and freed; with 0 it is only
    /// destroyed and the memory stays allocated.
    /// </summary>
    internal static unsafe void* CPortComm_DeletingDestructor(CPortComm* portComm, uint flags)
    {
        CPortComm_Destructor(portComm);
        if ((flags & 1u) != 0u)
        {
            delete(portComm);
        }
        return portComm;
    }
}
