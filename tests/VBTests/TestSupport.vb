' What the test classes share: the member lookup for the forms' private handlers and fields, and
' the device stand-in's own switches (a call made to fail with a code, and back to normal), and
' the EasyView stand-in's licence switch.
Friend Module TestSupport
    Friend Const AnyMember As System.Reflection.BindingFlags = System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Static

    <System.Runtime.InteropServices.DllImport("pr2w32.dll")> Friend Function Stub_SetFail(ByVal func As String, ByVal rc As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("pr2w32.dll")> Friend Function Stub_Reset() As Integer
    End Function
    ' The EasyView stand-in refuses every licence key; 1 makes it take the key, 0 refuses again.
    <System.Runtime.InteropServices.DllImport("EasyView.dll")> Friend Function Stub_AcceptKey(ByVal accept As Integer) As Integer
    End Function
End Module
