' Declares a Windows Forms dialog as designer-maintained fields: nine numbered memh/limg text-box
' pairs in an R series and again in an F series, each series with its own check box, plus totals
' and other text boxes, mode and BPP combo boxes, a file dialog and the viewF and Cancel buttons.
' The constructor builds the controls through InitializeComponent, and Dispose releases the
' components container before handing off to the base form. Two private fields keep form-level
' state across event handlers in other parts of the partial class.
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class m_scanPlus
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' ToolTip1 is the only control here without WithEvents, so no Handles clause can bind to it;
    ''' every WithEvents field below can be wired to handlers, and assigning a new control to one
    ''' moves those handlers to the new instance.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The R series runs from here through Label4: memh and limg boxes numbered 1 to 9, then nmR,
    ''' soR, luR and the CheckR check box, which are presumably grouped in Frame2.
    ''' </summary>
    Public WithEvents memh2R As System.Windows.Forms.TextBox
    Public WithEvents limg2R As System.Windows.Forms.TextBox
    Public WithEvents memh3R As System.Windows.Forms.TextBox
    Public WithEvents memh4R As System.Windows.Forms.TextBox
    Public WithEvents limg3R As System.Windows.Forms.TextBox
    Public WithEvents limg4R As System.Windows.Forms.TextBox
    Public WithEvents memh5R As System.Windows.Forms.TextBox
    Public WithEvents memh6R As System.Windows.Forms.TextBox
    Public WithEvents limg5R As System.Windows.Forms.TextBox
    Public WithEvents limg6R As System.Windows.Forms.TextBox
    Public WithEvents memh7R As System.Windows.Forms.TextBox
    Public WithEvents limg7R As System.Windows.Forms.TextBox
    Public WithEvents memh8R As System.Windows.Forms.TextBox
    Public WithEvents limg8R As System.Windows.Forms.TextBox
    Public WithEvents memh9R As System.Windows.Forms.TextBox
    Public WithEvents limg9R As System.Windows.Forms.TextBox
    Public WithEvents memh1R As System.Windows.Forms.TextBox
    Public WithEvents limg1R As System.Windows.Forms.TextBox
    Public WithEvents nmR As System.Windows.Forms.TextBox
    Public WithEvents soR As System.Windows.Forms.TextBox
    Public WithEvents luR As System.Windows.Forms.TextBox
    Public WithEvents CheckR As System.Windows.Forms.CheckBox
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The F series mirrors the R numbering from limg9F down to memh1F, alongside the tot, fl and
    ''' nw boxes and the viewF button.
    ''' </summary>
    Public WithEvents tot As System.Windows.Forms.TextBox
    Public WithEvents limg9F As System.Windows.Forms.TextBox
    Public WithEvents memh9F As System.Windows.Forms.TextBox
    Public WithEvents limg8F As System.Windows.Forms.TextBox
    Public WithEvents memh8F As System.Windows.Forms.TextBox
    Public WithEvents limg7F As System.Windows.Forms.TextBox
    Public WithEvents memh7F As System.Windows.Forms.TextBox
    Public WithEvents limg6F As System.Windows.Forms.TextBox
    Public WithEvents limg5F As System.Windows.Forms.TextBox
    Public WithEvents memh6F As System.Windows.Forms.TextBox
    Public WithEvents memh5F As System.Windows.Forms.TextBox
    Public WithEvents limg4F As System.Windows.Forms.TextBox
    Public WithEvents limg3F As System.Windows.Forms.TextBox
    Public WithEvents memh4F As System.Windows.Forms.TextBox
    Public WithEvents memh3F As System.Windows.Forms.TextBox
    Public WithEvents limg2F As System.Windows.Forms.TextBox
    Public WithEvents memh2F As System.Windows.Forms.TextBox
    Public WithEvents limg1F As System.Windows.Forms.TextBox
    Public WithEvents viewF As System.Windows.Forms.Button
    Public WithEvents fl As System.Windows.Forms.TextBox
    Public WithEvents nw As System.Windows.Forms.TextBox
    ''' <summary>
    ''' From here on the fields are Friend rather than Public, so code outside this assembly cannot
    ''' reach these controls.
    ''' </summary>
    Friend WithEvents memh1F As System.Windows.Forms.TextBox
    Friend WithEvents rc1 As System.Windows.Forms.TextBox
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents CheckF As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbMode As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBPPRear As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBPPFront As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Starts as False because Boolean fields default to False, so a handler can test it to run
    ''' one-time setup and then set it.
    ''' </summary>
    Private isfirsttime As Boolean
    ''' <summary>
    ''' Short holds -32768 to 32767 and starts at 0 until some handler assigns it.
    ''' </summary>
    Private num_fin As Short

    ''' <summary>
    ''' The debugger steps over this constructor and Dispose instead of stopping inside them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only when Disposing is True, meaning Dispose was called
        ' explicitly and not from a finalizer, where they may already be gone.
        If Disposing Then
            ' components stays Nothing if the form holds no container-owned component, so the
            ' check avoids a null call.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether or not Disposing is True, so the form's own cleanup always
        ' happens.
        MyBase.Dispose(Disposing)
    End Sub

End Class
