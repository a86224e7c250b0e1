<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class m_ScanSet_PlusEx
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.canale = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.E_Type = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.CmbCisType = New System.Windows.Forms.ComboBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.CmbResolution = New System.Windows.Forms.ComboBox()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me._TypeFront_2 = New System.Windows.Forms.RadioButton()
		Me._TypeFront_1 = New System.Windows.Forms.RadioButton()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me._TypeRear_1 = New System.Windows.Forms.RadioButton()
		Me._TypeRear_2 = New System.Windows.Forms.RadioButton()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.OK = New System.Windows.Forms.Button()
		Me.rc1 = New System.Windows.Forms.TextBox()
		Me.Cancel = New System.Windows.Forms.Button()
		Me.Frame1.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(37, 35)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(96, 14)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Channel ( USBxx )"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'canale
		'
		Me.canale.AcceptsReturn = True
		Me.canale.BackColor = System.Drawing.SystemColors.Window
		Me.canale.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.canale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.canale.ForeColor = System.Drawing.SystemColors.WindowText
		Me.canale.Location = New System.Drawing.Point(149, 32)
		Me.canale.MaxLength = 0
		Me.canale.Name = "canale"
		Me.canale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.canale.Size = New System.Drawing.Size(65, 20)
		Me.canale.TabIndex = 4
		Me.canale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(297, 35)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(219, 14)
		Me.Label8.TabIndex = 7
		Me.Label8.Text = "Eject Type ( 1 = by_command 2=automatic ) "
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'E_Type
		'
		Me.E_Type.AcceptsReturn = True
		Me.E_Type.BackColor = System.Drawing.SystemColors.Window
		Me.E_Type.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.E_Type.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.E_Type.ForeColor = System.Drawing.SystemColors.WindowText
		Me.E_Type.Location = New System.Drawing.Point(522, 32)
		Me.E_Type.MaxLength = 0
		Me.E_Type.Name = "E_Type"
		Me.E_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.E_Type.Size = New System.Drawing.Size(33, 20)
		Me.E_Type.TabIndex = 8
		Me.E_Type.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(37, 81)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(72, 19)
		Me.Label3.TabIndex = 27
		Me.Label3.Text = "CIS type"
		'
		'CmbCisType
		'
		Me.CmbCisType.FormattingEnabled = True
		Me.CmbCisType.Items.AddRange(New Object() {"RED", "GREEN", "BLUE", "GREY_RGB", "COLOR", "INFRARED", "GREY_RGB_INFRARED", "COLOR_INFRARED", "UV", "GREY_RGB_UV", "COLOR_UV"})
		Me.CmbCisType.Location = New System.Drawing.Point(90, 80)
		Me.CmbCisType.Name = "CmbCisType"
		Me.CmbCisType.Size = New System.Drawing.Size(157, 21)
		Me.CmbCisType.TabIndex = 30
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(297, 83)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(130, 14)
		Me.Label2.TabIndex = 31
		Me.Label2.Text = "Scanner Resolution Type "
		'
		'CmbResolution
		'
		Me.CmbResolution.FormattingEnabled = True
		Me.CmbResolution.Items.AddRange(New Object() {"200DPI", "300DPI", "600DPI"})
		Me.CmbResolution.Location = New System.Drawing.Point(449, 79)
		Me.CmbResolution.Name = "CmbResolution"
		Me.CmbResolution.Size = New System.Drawing.Size(106, 21)
		Me.CmbResolution.TabIndex = 32
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me._TypeFront_2)
		Me.Frame1.Controls.Add(Me._TypeFront_1)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(40, 122)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(161, 89)
		Me.Frame1.TabIndex = 33
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Aquisition Type FRONT"
		'
		'_TypeFront_2
		'
		Me._TypeFront_2.BackColor = System.Drawing.SystemColors.Control
		Me._TypeFront_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeFront_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeFront_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._TypeFront_2.Location = New System.Drawing.Point(8, 56)
		Me._TypeFront_2.Name = "_TypeFront_2"
		Me._TypeFront_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeFront_2.Size = New System.Drawing.Size(81, 25)
		Me._TypeFront_2.TabIndex = 10
		Me._TypeFront_2.TabStop = True
		Me._TypeFront_2.Text = "Reverse"
		Me._TypeFront_2.UseVisualStyleBackColor = False
		'
		'_TypeFront_1
		'
		Me._TypeFront_1.BackColor = System.Drawing.SystemColors.Control
		Me._TypeFront_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeFront_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeFront_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._TypeFront_1.Location = New System.Drawing.Point(8, 24)
		Me._TypeFront_1.Name = "_TypeFront_1"
		Me._TypeFront_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeFront_1.Size = New System.Drawing.Size(89, 25)
		Me._TypeFront_1.TabIndex = 9
		Me._TypeFront_1.TabStop = True
		Me._TypeFront_1.Text = "Forward"
		Me._TypeFront_1.UseVisualStyleBackColor = False
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me._TypeRear_1)
		Me.Frame4.Controls.Add(Me._TypeRear_2)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(226, 122)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(161, 89)
		Me.Frame4.TabIndex = 34
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Aquisition Type REAR"
		'
		'_TypeRear_1
		'
		Me._TypeRear_1.BackColor = System.Drawing.SystemColors.Control
		Me._TypeRear_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeRear_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeRear_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._TypeRear_1.Location = New System.Drawing.Point(8, 24)
		Me._TypeRear_1.Name = "_TypeRear_1"
		Me._TypeRear_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeRear_1.Size = New System.Drawing.Size(89, 25)
		Me._TypeRear_1.TabIndex = 25
		Me._TypeRear_1.TabStop = True
		Me._TypeRear_1.Text = "Forward"
		Me._TypeRear_1.UseVisualStyleBackColor = False
		'
		'_TypeRear_2
		'
		Me._TypeRear_2.BackColor = System.Drawing.SystemColors.Control
		Me._TypeRear_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._TypeRear_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._TypeRear_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._TypeRear_2.Location = New System.Drawing.Point(8, 56)
		Me._TypeRear_2.Name = "_TypeRear_2"
		Me._TypeRear_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TypeRear_2.Size = New System.Drawing.Size(81, 25)
		Me._TypeRear_2.TabIndex = 24
		Me._TypeRear_2.TabStop = True
		Me._TypeRear_2.Text = "Reverse"
		Me._TypeRear_2.UseVisualStyleBackColor = False
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(280, 242)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(34, 14)
		Me.Label15.TabIndex = 35
		Me.Label15.Text = "Reply"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'OK
		'
		Me.OK.BackColor = System.Drawing.SystemColors.Control
		Me.OK.Cursor = System.Windows.Forms.Cursors.Default
		Me.OK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OK.Location = New System.Drawing.Point(87, 279)
		Me.OK.Name = "OK"
		Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OK.Size = New System.Drawing.Size(65, 41)
		Me.OK.TabIndex = 36
		Me.OK.Text = "OK"
		Me.OK.UseVisualStyleBackColor = False
		'
		'rc1
		'
		Me.rc1.AcceptsReturn = True
		Me.rc1.BackColor = System.Drawing.SystemColors.Window
		Me.rc1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.rc1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rc1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.rc1.Location = New System.Drawing.Point(186, 259)
		Me.rc1.MaxLength = 0
		Me.rc1.Name = "rc1"
		Me.rc1.ReadOnly = True
		Me.rc1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rc1.Size = New System.Drawing.Size(241, 20)
		Me.rc1.TabIndex = 37
		Me.rc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Cancel
		'
		Me.Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cancel.Location = New System.Drawing.Point(451, 279)
		Me.Cancel.Name = "Cancel"
		Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cancel.Size = New System.Drawing.Size(65, 41)
		Me.Cancel.TabIndex = 38
		Me.Cancel.Text = "Cancel"
		Me.Cancel.UseVisualStyleBackColor = False
		'
		'm_ScanSet_PlusEx
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(608, 338)
		Me.Controls.Add(Me.Cancel)
		Me.Controls.Add(Me.rc1)
		Me.Controls.Add(Me.OK)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.CmbResolution)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.CmbCisType)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.E_Type)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.canale)
		Me.Controls.Add(Me.Label1)
		Me.Name = "m_ScanSet_PlusEx"
		Me.Text = "ScanSet_PlusEx"
		Me.Frame1.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents canale As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents E_Type As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents CmbCisType As System.Windows.Forms.ComboBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents CmbResolution As System.Windows.Forms.ComboBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _TypeFront_2 As System.Windows.Forms.RadioButton
	Public WithEvents _TypeFront_1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents _TypeRear_1 As System.Windows.Forms.RadioButton
	Public WithEvents _TypeRear_2 As System.Windows.Forms.RadioButton
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents OK As System.Windows.Forms.Button
	Public WithEvents rc1 As System.Windows.Forms.TextBox
	Public WithEvents Cancel As System.Windows.Forms.Button
End Class
