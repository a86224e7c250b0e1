<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class m_jpegtopdf
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public WithEvents OK As System.Windows.Forms.Button
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents rc1 As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents TxtJpegFolder As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TxtPDFName As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents TxtPDFSize As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.OK = New System.Windows.Forms.Button
        Me.Cancel = New System.Windows.Forms.Button
        Me.rc1 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TxtJpegFolder = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtPDFName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtPDFSize = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.SystemColors.Control
        Me.OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Location = New System.Drawing.Point(55, 213)
        Me.OK.Name = "OK"
        Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK.Size = New System.Drawing.Size(65, 33)
        Me.OK.TabIndex = 4
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(312, 213)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(65, 33)
        Me.Cancel.TabIndex = 5
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'rc1
        '
        Me.rc1.AcceptsReturn = True
        Me.rc1.BackColor = System.Drawing.SystemColors.Window
        Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.rc1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rc1.Location = New System.Drawing.Point(100, 175)
        Me.rc1.MaxLength = 0
        Me.rc1.Name = "rc1"
        Me.rc1.ReadOnly = True
        Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rc1.Size = New System.Drawing.Size(241, 20)
        Me.rc1.TabIndex = 10
        Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(191, 155)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(59, 17)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Reply"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtJpegFolder
        '
        Me.TxtJpegFolder.AcceptsReturn = True
        Me.TxtJpegFolder.BackColor = System.Drawing.SystemColors.Window
        Me.TxtJpegFolder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtJpegFolder.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtJpegFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtJpegFolder.Location = New System.Drawing.Point(112, 41)
        Me.TxtJpegFolder.MaxLength = 0
        Me.TxtJpegFolder.Name = "TxtJpegFolder"
        Me.TxtJpegFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtJpegFolder.Size = New System.Drawing.Size(229, 20)
        Me.TxtJpegFolder.TabIndex = 12
        Me.TxtJpegFolder.Text = "c:\temp\jpeg"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(94, 17)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Jpeg files folder"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtPDFName
        '
        Me.TxtPDFName.AcceptsReturn = True
        Me.TxtPDFName.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPDFName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPDFName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPDFName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPDFName.Location = New System.Drawing.Point(112, 81)
        Me.TxtPDFName.MaxLength = 0
        Me.TxtPDFName.Name = "TxtPDFName"
        Me.TxtPDFName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPDFName.Size = New System.Drawing.Size(229, 20)
        Me.TxtPDFName.TabIndex = 14
        Me.TxtPDFName.Text = "c:\temp\jpeg\OutputFile.pdf"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(30, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(76, 17)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "PDF filename"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(30, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(182, 17)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "PDF Page Size ( 1=A4, 2=Letter )"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtPDFSize
        '
        Me.TxtPDFSize.AcceptsReturn = True
        Me.TxtPDFSize.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPDFSize.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPDFSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPDFSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPDFSize.Location = New System.Drawing.Point(207, 113)
        Me.TxtPDFSize.MaxLength = 0
        Me.TxtPDFSize.Name = "TxtPDFSize"
        Me.TxtPDFSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPDFSize.Size = New System.Drawing.Size(27, 20)
        Me.TxtPDFSize.TabIndex = 17
        Me.TxtPDFSize.Text = "1"
        '
        'm_jpegtopdf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 269)
        Me.Controls.Add(Me.TxtPDFSize)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtPDFName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtJpegFolder)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.rc1)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Name = "m_jpegtopdf"
        Me.Text = "m_jpegtopdf"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region 
End Class
