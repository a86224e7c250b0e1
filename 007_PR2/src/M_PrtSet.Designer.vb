<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_PrtSet
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents od As System.Windows.Forms.TextBox
	Public WithEvents id As System.Windows.Forms.TextBox
	Public WithEvents lm As System.Windows.Forms.TextBox
	Public WithEvents st As System.Windows.Forms.TextBox
	Public WithEvents lin As System.Windows.Forms.TextBox
	Public WithEvents lp As System.Windows.Forms.TextBox
	Public WithEvents qua As System.Windows.Forms.TextBox
	Public WithEvents cp As System.Windows.Forms.TextBox
	Public WithEvents td As System.Windows.Forms.TextBox
	Public WithEvents rc1 As System.Windows.Forms.TextBox
	Public WithEvents canale As System.Windows.Forms.TextBox
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.od = New System.Windows.Forms.TextBox
		Me.id = New System.Windows.Forms.TextBox
		Me.lm = New System.Windows.Forms.TextBox
		Me.st = New System.Windows.Forms.TextBox
		Me.lin = New System.Windows.Forms.TextBox
		Me.lp = New System.Windows.Forms.TextBox
		Me.qua = New System.Windows.Forms.TextBox
		Me.cp = New System.Windows.Forms.TextBox
		Me.td = New System.Windows.Forms.TextBox
		Me.rc1 = New System.Windows.Forms.TextBox
		Me.canale = New System.Windows.Forms.TextBox
		Me.OK = New System.Windows.Forms.Button
		Me.Cancel = New System.Windows.Forms.Button
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.CheckSetBit = New System.Windows.Forms.CheckBox
		Me.SuspendLayout()
		Me.od.AcceptsReturn = True
		Me.od.BackColor = System.Drawing.SystemColors.Window
		Me.od.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.od.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.od.ForeColor = System.Drawing.SystemColors.WindowText
		Me.od.Location = New System.Drawing.Point(576, 240)
		Me.od.MaxLength = 0
		Me.od.Name = "od"
		Me.od.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.od.Size = New System.Drawing.Size(25, 20)
		Me.od.TabIndex = 21
		Me.od.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.id.AcceptsReturn = True
		Me.id.BackColor = System.Drawing.SystemColors.Window
		Me.id.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.id.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.id.ForeColor = System.Drawing.SystemColors.WindowText
		Me.id.Location = New System.Drawing.Point(368, 240)
		Me.id.MaxLength = 0
		Me.id.Name = "id"
		Me.id.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.id.Size = New System.Drawing.Size(25, 20)
		Me.id.TabIndex = 19
		Me.id.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.lm.AcceptsReturn = True
		Me.lm.BackColor = System.Drawing.SystemColors.Window
		Me.lm.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.lm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lm.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lm.Location = New System.Drawing.Point(160, 240)
		Me.lm.MaxLength = 0
		Me.lm.Name = "lm"
		Me.lm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lm.Size = New System.Drawing.Size(33, 20)
		Me.lm.TabIndex = 17
		Me.lm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.st.AcceptsReturn = True
		Me.st.BackColor = System.Drawing.SystemColors.Window
		Me.st.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.st.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.st.ForeColor = System.Drawing.SystemColors.WindowText
		Me.st.Location = New System.Drawing.Point(568, 200)
		Me.st.MaxLength = 0
		Me.st.Name = "st"
		Me.st.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.st.Size = New System.Drawing.Size(33, 20)
		Me.st.TabIndex = 15
		Me.st.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.lin.AcceptsReturn = True
		Me.lin.BackColor = System.Drawing.SystemColors.Window
		Me.lin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.lin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lin.Location = New System.Drawing.Point(304, 200)
		Me.lin.MaxLength = 0
		Me.lin.Name = "lin"
		Me.lin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lin.Size = New System.Drawing.Size(33, 20)
		Me.lin.TabIndex = 13
		Me.lin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.lp.AcceptsReturn = True
		Me.lp.BackColor = System.Drawing.SystemColors.Window
		Me.lp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.lp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lp.Location = New System.Drawing.Point(112, 200)
		Me.lp.MaxLength = 0
		Me.lp.Name = "lp"
		Me.lp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lp.Size = New System.Drawing.Size(25, 20)
		Me.lp.TabIndex = 11
		Me.lp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.qua.AcceptsReturn = True
		Me.qua.BackColor = System.Drawing.SystemColors.Window
		Me.qua.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.qua.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.qua.ForeColor = System.Drawing.SystemColors.WindowText
		Me.qua.Location = New System.Drawing.Point(444, 144)
		Me.qua.MaxLength = 0
		Me.qua.Name = "qua"
		Me.qua.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.qua.Size = New System.Drawing.Size(25, 20)
		Me.qua.TabIndex = 9
		Me.qua.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.cp.AcceptsReturn = True
		Me.cp.BackColor = System.Drawing.SystemColors.Window
		Me.cp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.cp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cp.Location = New System.Drawing.Point(444, 104)
		Me.cp.MaxLength = 0
		Me.cp.Name = "cp"
		Me.cp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cp.Size = New System.Drawing.Size(25, 20)
		Me.cp.TabIndex = 8
		Me.cp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.td.AcceptsReturn = True
		Me.td.BackColor = System.Drawing.SystemColors.Window
		Me.td.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.td.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.td.ForeColor = System.Drawing.SystemColors.WindowText
		Me.td.Location = New System.Drawing.Point(444, 64)
		Me.td.MaxLength = 0
		Me.td.Name = "td"
		Me.td.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.td.Size = New System.Drawing.Size(25, 20)
		Me.td.TabIndex = 7
		Me.td.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.rc1.AcceptsReturn = True
		Me.rc1.BackColor = System.Drawing.SystemColors.Window
		Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.rc1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.rc1.Location = New System.Drawing.Point(184, 320)
		Me.rc1.MaxLength = 0
		Me.rc1.Name = "rc1"
		Me.rc1.ReadOnly = True
		Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rc1.Size = New System.Drawing.Size(241, 20)
		Me.rc1.TabIndex = 5
		Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.canale.AcceptsReturn = True
		Me.canale.BackColor = System.Drawing.SystemColors.Window
		Me.canale.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.canale.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.canale.ForeColor = System.Drawing.SystemColors.WindowText
		Me.canale.Location = New System.Drawing.Point(174, 21)
		Me.canale.MaxLength = 0
		Me.canale.Name = "canale"
		Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.canale.Size = New System.Drawing.Size(65, 20)
		Me.canale.TabIndex = 3
		Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.OK.BackColor = System.Drawing.SystemColors.Control
		Me.OK.Cursor = System.Windows.Forms.Cursors.Default
		Me.OK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OK.Location = New System.Drawing.Point(80, 368)
		Me.OK.Name = "OK"
		Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OK.Size = New System.Drawing.Size(65, 41)
		Me.OK.TabIndex = 1
		Me.OK.Text = "OK"
		Me.OK.UseVisualStyleBackColor = False
		Me.Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cancel.Location = New System.Drawing.Point(464, 368)
		Me.Cancel.Name = "Cancel"
		Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cancel.Size = New System.Drawing.Size(65, 41)
		Me.Cancel.TabIndex = 0
		Me.Cancel.Text = "Cancel"
		Me.Cancel.UseVisualStyleBackColor = False
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(32, 144)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(386, 33)
		Me.Label4.TabIndex = 23
		Me.Label4.Text = "Quality ( Default=0  HSD=1  Draft=2  NLQ1=3  NLQ2it=6  Draftit=7  OCR-B=9  OCR-A=1" & _
		"0  NLQ2=14  VHSD=15  LQ2=17  NLQ1it=18  LQ2it=20 )"
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(32, 104)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(394, 20)
		Me.Label3.TabIndex = 22
		Me.Label3.Text = "CPI ( Default=0  5=9  10=""<""  12=""=""  15=3  16.6="">""  17.1=6  Prop=1 )"
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(432, 240)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(138, 17)
		Me.Label10.TabIndex = 20
		Me.Label10.Text = "Output Device ( Front=1 )"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(224, 240)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(121, 17)
		Me.Label9.TabIndex = 18
		Me.Label9.Text = "Input Device ( Front=1 )"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(32, 240)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(113, 17)
		Me.Label8.TabIndex = 16
		Me.Label8.Text = "Left Margin ( 0 - 255 )"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(360, 200)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(193, 17)
		Me.Label7.TabIndex = 14
		Me.Label7.Text = "Step TOF ( 38/216"" or 43/240"" - 999 )"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(160, 200)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(138, 17)
		Me.Label6.TabIndex = 12
		Me.Label6.Text = "Lines number ( 17 - 255 )"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(32, 200)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(74, 17)
		Me.Label5.TabIndex = 10
		Me.Label5.Text = "LPI ( 0 - 99 )"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(32, 64)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(394, 17)
		Me.Label2.TabIndex = 6
		Me.Label2.Text = "Document type ( Singledoc=@  Multidoc=B  BookV=D  BookH=F  JrnlRoll=J )"
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(288, 288)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(49, 17)
		Me.Label15.TabIndex = 4
		Me.Label15.Text = "Reply"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(32, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(177, 17)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Channel ( COMx / USBxx )"
		Me.CheckSetBit.AutoSize = True
		Me.CheckSetBit.Location = New System.Drawing.Point(497, 64)
		Me.CheckSetBit.Name = "CheckSetBit"
		Me.CheckSetBit.Size = New System.Drawing.Size(62, 18)
		Me.CheckSetBit.TabIndex = 24
		Me.CheckSetBit.Text = "Set bit7"
		Me.CheckSetBit.UseVisualStyleBackColor = True
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(626, 434)
		Me.Controls.Add(Me.CheckSetBit)
		Me.Controls.Add(Me.od)
		Me.Controls.Add(Me.id)
		Me.Controls.Add(Me.lm)
		Me.Controls.Add(Me.st)
		Me.Controls.Add(Me.lin)
		Me.Controls.Add(Me.lp)
		Me.Controls.Add(Me.qua)
		Me.Controls.Add(Me.cp)
		Me.Controls.Add(Me.td)
		Me.Controls.Add(Me.rc1)
		Me.Controls.Add(Me.canale)
		Me.Controls.Add(Me.OK)
		Me.Controls.Add(Me.Cancel)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(82, 134)
		Me.Name = "M_PrtSet"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "PrtSet"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents CheckSetBit As System.Windows.Forms.CheckBox
	'End of VB project level class declarations
#End Region 
End Class
