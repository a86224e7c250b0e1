/// <summary>
/// The native port object of the library's unmanaged half (CPortComm.dll). Managed code only holds
/// pointers to it; Size must match sizeof(CPortComm) on the native side.
/// </summary>
[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Size = 32)]
internal struct CPortComm
{
}

/// <summary>
/// Port list filled by the native GetPortList.
/// </summary>
internal struct PORT_INFO_LIST
{
}
