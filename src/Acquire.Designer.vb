<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Acquire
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
	Public WithEvents FileNumTxt As System.Windows.Forms.TextBox
	Public WithEvents ModelNameLst As System.Windows.Forms.ListBox
	Public WithEvents InstructTxt As System.Windows.Forms.TextBox
	Public WithEvents PortModeOptBpp As System.Windows.Forms.RadioButton
	Public WithEvents PortModeOptEpp As System.Windows.Forms.RadioButton
	Public WithEvents PortModeOptEcpBpp As System.Windows.Forms.RadioButton
	Public WithEvents PortModeOptEcpEpp As System.Windows.Forms.RadioButton
	Public WithEvents PortModeFra As System.Windows.Forms.GroupBox
	Public WithEvents DriverNameLst As System.Windows.Forms.ListBox
	Public WithEvents RunBtn As System.Windows.Forms.Button
	Public WithEvents StopBtn As System.Windows.Forms.Button
	Public WithEvents ExitBtn As System.Windows.Forms.Button
	Public WithEvents FileNumLbl As System.Windows.Forms.Label
	Public WithEvents ModelNameLbl As System.Windows.Forms.Label
	Public WithEvents DriverNameLbl As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Acquire))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FileNumTxt = New System.Windows.Forms.TextBox
        Me.ModelNameLst = New System.Windows.Forms.ListBox
        Me.InstructTxt = New System.Windows.Forms.TextBox
        Me.PortModeFra = New System.Windows.Forms.GroupBox
        Me.PortModeOptBpp = New System.Windows.Forms.RadioButton
        Me.PortModeOptEpp = New System.Windows.Forms.RadioButton
        Me.PortModeOptEcpBpp = New System.Windows.Forms.RadioButton
        Me.PortModeOptEcpEpp = New System.Windows.Forms.RadioButton
        Me.DriverNameLst = New System.Windows.Forms.ListBox
        Me.RunBtn = New System.Windows.Forms.Button
        Me.StopBtn = New System.Windows.Forms.Button
        Me.ExitBtn = New System.Windows.Forms.Button
        Me.FileNumLbl = New System.Windows.Forms.Label
        Me.ModelNameLbl = New System.Windows.Forms.Label
        Me.DriverNameLbl = New System.Windows.Forms.Label
        Me.PortModeFra.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileNumTxt
        '
        Me.FileNumTxt.AcceptsReturn = True
        Me.FileNumTxt.BackColor = System.Drawing.SystemColors.Window
        Me.FileNumTxt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FileNumTxt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileNumTxt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FileNumTxt.Location = New System.Drawing.Point(185, 250)
        Me.FileNumTxt.MaxLength = 0
        Me.FileNumTxt.Name = "FileNumTxt"
        Me.FileNumTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileNumTxt.Size = New System.Drawing.Size(82, 24)
        Me.FileNumTxt.TabIndex = 11
        Me.FileNumTxt.TabStop = False
        Me.FileNumTxt.Text = "None"
        '
        'ModelNameLst
        '
        Me.ModelNameLst.BackColor = System.Drawing.SystemColors.Window
        Me.ModelNameLst.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModelNameLst.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModelNameLst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ModelNameLst.ItemHeight = 16
        Me.ModelNameLst.Items.AddRange(New Object() {"DEFAULT", "PAR1CH", "PAR4CH", "PAR8CH"})
        Me.ModelNameLst.Location = New System.Drawing.Point(184, 150)
        Me.ModelNameLst.Name = "ModelNameLst"
        Me.ModelNameLst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModelNameLst.Size = New System.Drawing.Size(92, 68)
        Me.ModelNameLst.TabIndex = 4
        '
        'InstructTxt
        '
        Me.InstructTxt.AcceptsReturn = True
        Me.InstructTxt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.InstructTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InstructTxt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InstructTxt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstructTxt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InstructTxt.Location = New System.Drawing.Point(20, 10)
        Me.InstructTxt.MaxLength = 0
        Me.InstructTxt.Multiline = True
        Me.InstructTxt.Name = "InstructTxt"
        Me.InstructTxt.ReadOnly = True
        Me.InstructTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InstructTxt.Size = New System.Drawing.Size(412, 92)
        Me.InstructTxt.TabIndex = 0
        Me.InstructTxt.TabStop = False
        Me.InstructTxt.Text = resources.GetString("InstructTxt.Text")
        '
        'PortModeFra
        '
        Me.PortModeFra.BackColor = System.Drawing.SystemColors.Control
        Me.PortModeFra.Controls.Add(Me.PortModeOptBpp)
        Me.PortModeFra.Controls.Add(Me.PortModeOptEpp)
        Me.PortModeFra.Controls.Add(Me.PortModeOptEcpBpp)
        Me.PortModeFra.Controls.Add(Me.PortModeOptEcpEpp)
        Me.PortModeFra.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortModeFra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PortModeFra.Location = New System.Drawing.Point(317, 120)
        Me.PortModeFra.Name = "PortModeFra"
        Me.PortModeFra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PortModeFra.Size = New System.Drawing.Size(112, 152)
        Me.PortModeFra.TabIndex = 5
        Me.PortModeFra.TabStop = False
        Me.PortModeFra.Text = "&Port Mode"
        '
        'PortModeOptBpp
        '
        Me.PortModeOptBpp.BackColor = System.Drawing.SystemColors.Control
        Me.PortModeOptBpp.Cursor = System.Windows.Forms.Cursors.Default
        Me.PortModeOptBpp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortModeOptBpp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PortModeOptBpp.Location = New System.Drawing.Point(10, 30)
        Me.PortModeOptBpp.Name = "PortModeOptBpp"
        Me.PortModeOptBpp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PortModeOptBpp.Size = New System.Drawing.Size(92, 22)
        Me.PortModeOptBpp.TabIndex = 6
        Me.PortModeOptBpp.TabStop = True
        Me.PortModeOptBpp.Text = "BPP"
        Me.PortModeOptBpp.UseVisualStyleBackColor = False
        '
        'PortModeOptEpp
        '
        Me.PortModeOptEpp.BackColor = System.Drawing.SystemColors.Control
        Me.PortModeOptEpp.Cursor = System.Windows.Forms.Cursors.Default
        Me.PortModeOptEpp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortModeOptEpp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PortModeOptEpp.Location = New System.Drawing.Point(10, 60)
        Me.PortModeOptEpp.Name = "PortModeOptEpp"
        Me.PortModeOptEpp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PortModeOptEpp.Size = New System.Drawing.Size(92, 22)
        Me.PortModeOptEpp.TabIndex = 7
        Me.PortModeOptEpp.TabStop = True
        Me.PortModeOptEpp.Text = "EPP"
        Me.PortModeOptEpp.UseVisualStyleBackColor = False
        '
        'PortModeOptEcpBpp
        '
        Me.PortModeOptEcpBpp.BackColor = System.Drawing.SystemColors.Control
        Me.PortModeOptEcpBpp.Checked = True
        Me.PortModeOptEcpBpp.Cursor = System.Windows.Forms.Cursors.Default
        Me.PortModeOptEcpBpp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortModeOptEcpBpp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PortModeOptEcpBpp.Location = New System.Drawing.Point(10, 90)
        Me.PortModeOptEcpBpp.Name = "PortModeOptEcpBpp"
        Me.PortModeOptEcpBpp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PortModeOptEcpBpp.Size = New System.Drawing.Size(92, 22)
        Me.PortModeOptEcpBpp.TabIndex = 8
        Me.PortModeOptEcpBpp.TabStop = True
        Me.PortModeOptEcpBpp.Text = "ECP/BPP"
        Me.PortModeOptEcpBpp.UseVisualStyleBackColor = False
        '
        'PortModeOptEcpEpp
        '
        Me.PortModeOptEcpEpp.BackColor = System.Drawing.SystemColors.Control
        Me.PortModeOptEcpEpp.Cursor = System.Windows.Forms.Cursors.Default
        Me.PortModeOptEcpEpp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortModeOptEcpEpp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PortModeOptEcpEpp.Location = New System.Drawing.Point(10, 120)
        Me.PortModeOptEcpEpp.Name = "PortModeOptEcpEpp"
        Me.PortModeOptEcpEpp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PortModeOptEcpEpp.Size = New System.Drawing.Size(92, 22)
        Me.PortModeOptEcpEpp.TabIndex = 9
        Me.PortModeOptEcpEpp.TabStop = True
        Me.PortModeOptEcpEpp.Text = "ECP/EPP"
        Me.PortModeOptEcpEpp.UseVisualStyleBackColor = False
        '
        'DriverNameLst
        '
        Me.DriverNameLst.BackColor = System.Drawing.SystemColors.Window
        Me.DriverNameLst.Cursor = System.Windows.Forms.Cursors.Default
        Me.DriverNameLst.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DriverNameLst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DriverNameLst.ItemHeight = 16
        Me.DriverNameLst.Items.AddRange(New Object() {"SrParXch0", "SrParXch1", "SrParXch2"})
        Me.DriverNameLst.Location = New System.Drawing.Point(20, 150)
        Me.DriverNameLst.Name = "DriverNameLst"
        Me.DriverNameLst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DriverNameLst.Size = New System.Drawing.Size(122, 52)
        Me.DriverNameLst.TabIndex = 2
        '
        'RunBtn
        '
        Me.RunBtn.BackColor = System.Drawing.SystemColors.Control
        Me.RunBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.RunBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RunBtn.Location = New System.Drawing.Point(50, 310)
        Me.RunBtn.Name = "RunBtn"
        Me.RunBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RunBtn.Size = New System.Drawing.Size(102, 52)
        Me.RunBtn.TabIndex = 12
        Me.RunBtn.Text = "&Run"
        Me.RunBtn.UseVisualStyleBackColor = False
        '
        'StopBtn
        '
        Me.StopBtn.BackColor = System.Drawing.SystemColors.Control
        Me.StopBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.StopBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StopBtn.Location = New System.Drawing.Point(170, 310)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StopBtn.Size = New System.Drawing.Size(102, 52)
        Me.StopBtn.TabIndex = 13
        Me.StopBtn.Text = "&Stop"
        Me.StopBtn.UseVisualStyleBackColor = False
        '
        'ExitBtn
        '
        Me.ExitBtn.BackColor = System.Drawing.SystemColors.Control
        Me.ExitBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExitBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExitBtn.Location = New System.Drawing.Point(290, 310)
        Me.ExitBtn.Name = "ExitBtn"
        Me.ExitBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExitBtn.Size = New System.Drawing.Size(102, 52)
        Me.ExitBtn.TabIndex = 14
        Me.ExitBtn.Text = "E&xit"
        Me.ExitBtn.UseVisualStyleBackColor = False
        '
        'FileNumLbl
        '
        Me.FileNumLbl.BackColor = System.Drawing.SystemColors.Control
        Me.FileNumLbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.FileNumLbl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileNumLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FileNumLbl.Location = New System.Drawing.Point(90, 253)
        Me.FileNumLbl.Name = "FileNumLbl"
        Me.FileNumLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileNumLbl.Size = New System.Drawing.Size(81, 22)
        Me.FileNumLbl.TabIndex = 10
        Me.FileNumLbl.Text = "Wrote File Number"
        '
        'ModelNameLbl
        '
        Me.ModelNameLbl.BackColor = System.Drawing.SystemColors.Control
        Me.ModelNameLbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModelNameLbl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModelNameLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModelNameLbl.Location = New System.Drawing.Point(194, 120)
        Me.ModelNameLbl.Name = "ModelNameLbl"
        Me.ModelNameLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModelNameLbl.Size = New System.Drawing.Size(82, 22)
        Me.ModelNameLbl.TabIndex = 3
        Me.ModelNameLbl.Text = "Xch &Model"
        '
        'DriverNameLbl
        '
        Me.DriverNameLbl.BackColor = System.Drawing.SystemColors.Control
        Me.DriverNameLbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.DriverNameLbl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DriverNameLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DriverNameLbl.Location = New System.Drawing.Point(30, 120)
        Me.DriverNameLbl.Name = "DriverNameLbl"
        Me.DriverNameLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DriverNameLbl.Size = New System.Drawing.Size(112, 22)
        Me.DriverNameLbl.TabIndex = 1
        Me.DriverNameLbl.Text = "&Driver Name"
        '
        'Acquire
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(449, 382)
        Me.Controls.Add(Me.FileNumTxt)
        Me.Controls.Add(Me.ModelNameLst)
        Me.Controls.Add(Me.InstructTxt)
        Me.Controls.Add(Me.PortModeFra)
        Me.Controls.Add(Me.DriverNameLst)
        Me.Controls.Add(Me.RunBtn)
        Me.Controls.Add(Me.StopBtn)
        Me.Controls.Add(Me.ExitBtn)
        Me.Controls.Add(Me.FileNumLbl)
        Me.Controls.Add(Me.ModelNameLbl)
        Me.Controls.Add(Me.DriverNameLbl)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(94, 118)
        Me.Name = "Acquire"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PARxCH Acquisition Demo"
        Me.PortModeFra.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
