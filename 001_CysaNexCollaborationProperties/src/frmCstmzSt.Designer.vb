<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCstmzST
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
	Public WithEvents cmbLngge As System.Windows.Forms.ComboBox
	Public WithEvents fraLngge As System.Windows.Forms.GroupBox
	Public WithEvents txtOptnCptn As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents FraOptnCptn As System.Windows.Forms.GroupBox
	Public WithEvents cmdCncl As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents txtSprtrTxt As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraSprtrTxt As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraLngge = New System.Windows.Forms.GroupBox()
        Me.cmbLngge = New System.Windows.Forms.ComboBox()
        Me.FraOptnCptn = New System.Windows.Forms.GroupBox()
        Me.txtOptnCptn = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdCncl = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.fraSprtrTxt = New System.Windows.Forms.GroupBox()
        Me.txtSprtrTxt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fraLngge.SuspendLayout
        Me.FraOptnCptn.SuspendLayout
        Me.fraSprtrTxt.SuspendLayout
        Me.SuspendLayout
        '
        'fraLngge
        '
        Me.fraLngge.BackColor = System.Drawing.SystemColors.Control
        Me.fraLngge.Controls.Add(Me.cmbLngge)
        Me.fraLngge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLngge.Location = New System.Drawing.Point(328, 72)
        Me.fraLngge.Name = "fraLngge"
        Me.fraLngge.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLngge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLngge.Size = New System.Drawing.Size(249, 105)
        Me.fraLngge.TabIndex = 8
        Me.fraLngge.TabStop = false
        Me.fraLngge.Text = "Language  "
        '
        'cmbLngge
        '
        Me.cmbLngge.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLngge.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLngge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLngge.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbLngge.Items.AddRange(New Object() {"English"})
        Me.cmbLngge.Location = New System.Drawing.Point(72, 16)
        Me.cmbLngge.Name = "cmbLngge"
        Me.cmbLngge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLngge.Size = New System.Drawing.Size(153, 21)
        Me.cmbLngge.TabIndex = 9
        '
        'FraOptnCptn
        '
        Me.FraOptnCptn.BackColor = System.Drawing.SystemColors.Control
        Me.FraOptnCptn.Controls.Add(Me.txtOptnCptn)
        Me.FraOptnCptn.Controls.Add(Me.Label2)
        Me.FraOptnCptn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraOptnCptn.Location = New System.Drawing.Point(0, 72)
        Me.FraOptnCptn.Name = "FraOptnCptn"
        Me.FraOptnCptn.Padding = New System.Windows.Forms.Padding(0)
        Me.FraOptnCptn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FraOptnCptn.Size = New System.Drawing.Size(321, 52)
        Me.FraOptnCptn.TabIndex = 5
        Me.FraOptnCptn.TabStop = false
        Me.FraOptnCptn.Text = "2007 Option Tab  "
        '
        'txtOptnCptn
        '
        Me.txtOptnCptn.AcceptsReturn = true
        Me.txtOptnCptn.BackColor = System.Drawing.SystemColors.Window
        Me.txtOptnCptn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOptnCptn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptnCptn.Location = New System.Drawing.Point(112, 16)
        Me.txtOptnCptn.MaxLength = 0
        Me.txtOptnCptn.Name = "txtOptnCptn"
        Me.txtOptnCptn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOptnCptn.Size = New System.Drawing.Size(201, 20)
        Me.txtOptnCptn.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Caption"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdCncl
        '
        Me.cmdCncl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCncl.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCncl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCncl.Location = New System.Drawing.Point(296, 192)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCncl.Size = New System.Drawing.Size(73, 25)
        Me.cmdCncl.TabIndex = 4
        Me.cmdCncl.Text = "Cancel"
        Me.cmdCncl.UseVisualStyleBackColor = false
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(216, 192)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(73, 25)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = false
        '
        'fraSprtrTxt
        '
        Me.fraSprtrTxt.BackColor = System.Drawing.SystemColors.Control
        Me.fraSprtrTxt.Controls.Add(Me.txtSprtrTxt)
        Me.fraSprtrTxt.Controls.Add(Me.Label1)
        Me.fraSprtrTxt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSprtrTxt.Location = New System.Drawing.Point(0, 8)
        Me.fraSprtrTxt.Name = "fraSprtrTxt"
        Me.fraSprtrTxt.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSprtrTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSprtrTxt.Size = New System.Drawing.Size(577, 57)
        Me.fraSprtrTxt.TabIndex = 0
        Me.fraSprtrTxt.TabStop = false
        Me.fraSprtrTxt.Text = "Separator Text  "
        '
        'txtSprtrTxt
        '
        Me.txtSprtrTxt.AcceptsReturn = true
        Me.txtSprtrTxt.BackColor = System.Drawing.SystemColors.Window
        Me.txtSprtrTxt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSprtrTxt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSprtrTxt.Location = New System.Drawing.Point(104, 24)
        Me.txtSprtrTxt.MaxLength = 0
        Me.txtSprtrTxt.Name = "txtSprtrTxt"
        Me.txtSprtrTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSprtrTxt.Size = New System.Drawing.Size(465, 20)
        Me.txtSprtrTxt.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Separator Text"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmCstmzST
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(582, 222)
        Me.Controls.Add(Me.fraLngge)
        Me.Controls.Add(Me.FraOptnCptn)
        Me.Controls.Add(Me.cmdCncl)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.fraSprtrTxt)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(120, 306)
        Me.Name = "frmCstmzST"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize Separator Text"
        Me.fraLngge.ResumeLayout(false)
        Me.FraOptnCptn.ResumeLayout(false)
        Me.FraOptnCptn.PerformLayout
        Me.fraSprtrTxt.ResumeLayout(false)
        Me.fraSprtrTxt.PerformLayout
        Me.ResumeLayout(false)

End Sub
#End Region 
End Class
