<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCstmzMsg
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
	Public WithEvents cmdCncl As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdCncl = New System.Windows.Forms.Button
		Me.cmdOk = New System.Windows.Forms.Button
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.fraLLF = New System.Windows.Forms.GroupBox
		Me.txtMsgURL = New System.Windows.Forms.TextBox
		Me.txtMsgHprlnk = New System.Windows.Forms.TextBox
		Me.txtMsgTxt = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Panel1.SuspendLayout()
		Me.fraLLF.SuspendLayout()
		Me.SuspendLayout()
		Me.cmdCncl.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCncl.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCncl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCncl.Location = New System.Drawing.Point(404, 125)
		Me.cmdCncl.Name = "cmdCncl"
		Me.cmdCncl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCncl.Size = New System.Drawing.Size(81, 25)
		Me.cmdCncl.TabIndex = 5
		Me.cmdCncl.Text = "Cancel"
		Me.cmdCncl.UseVisualStyleBackColor = False
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(317, 125)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(81, 25)
		Me.cmdOk.TabIndex = 4
		Me.cmdOk.Text = "OK"
		Me.cmdOk.UseVisualStyleBackColor = False
		Me.Panel1.BackColor = System.Drawing.SystemColors.Window
		Me.Panel1.Controls.Add(Me.fraLLF)
		Me.Panel1.Location = New System.Drawing.Point(1, 1)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(496, 118)
		Me.Panel1.TabIndex = 6
		Me.fraLLF.BackColor = System.Drawing.SystemColors.Window
		Me.fraLLF.Controls.Add(Me.txtMsgURL)
		Me.fraLLF.Controls.Add(Me.txtMsgHprlnk)
		Me.fraLLF.Controls.Add(Me.txtMsgTxt)
		Me.fraLLF.Controls.Add(Me.Label2)
		Me.fraLLF.Controls.Add(Me.Label5)
		Me.fraLLF.Controls.Add(Me.Label6)
		Me.fraLLF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraLLF.Location = New System.Drawing.Point(11, 11)
		Me.fraLLF.Name = "fraLLF"
		Me.fraLLF.Padding = New System.Windows.Forms.Padding(0)
		Me.fraLLF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraLLF.Size = New System.Drawing.Size(474, 96)
		Me.fraLLF.TabIndex = 1
		Me.fraLLF.TabStop = False
		Me.fraLLF.Text = "Message Link  "
		Me.txtMsgURL.AcceptsReturn = True
		Me.txtMsgURL.BackColor = System.Drawing.SystemColors.Window
		Me.txtMsgURL.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMsgURL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMsgURL.Location = New System.Drawing.Point(89, 12)
		Me.txtMsgURL.MaxLength = 0
		Me.txtMsgURL.Name = "txtMsgURL"
		Me.txtMsgURL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMsgURL.Size = New System.Drawing.Size(377, 20)
		Me.txtMsgURL.TabIndex = 1
		Me.txtMsgHprlnk.AcceptsReturn = True
		Me.txtMsgHprlnk.BackColor = System.Drawing.SystemColors.Window
		Me.txtMsgHprlnk.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMsgHprlnk.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMsgHprlnk.Location = New System.Drawing.Point(132, 37)
		Me.txtMsgHprlnk.MaxLength = 0
		Me.txtMsgHprlnk.Name = "txtMsgHprlnk"
		Me.txtMsgHprlnk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMsgHprlnk.Size = New System.Drawing.Size(334, 20)
		Me.txtMsgHprlnk.TabIndex = 2
		Me.txtMsgTxt.AcceptsReturn = True
		Me.txtMsgTxt.BackColor = System.Drawing.SystemColors.Window
		Me.txtMsgTxt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMsgTxt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMsgTxt.Location = New System.Drawing.Point(132, 62)
		Me.txtMsgTxt.MaxLength = 0
		Me.txtMsgTxt.Name = "txtMsgTxt"
		Me.txtMsgTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMsgTxt.Size = New System.Drawing.Size(334, 20)
		Me.txtMsgTxt.TabIndex = 3
		Me.Label2.BackColor = System.Drawing.SystemColors.Window
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(3, 15)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(80, 17)
		Me.Label2.TabIndex = 8
		Me.Label2.Text = "Message URL"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label5.BackColor = System.Drawing.SystemColors.Window
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(23, 40)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(103, 19)
		Me.Label5.TabIndex = 7
		Me.Label5.Text = "Message Hyperlink"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label6.BackColor = System.Drawing.SystemColors.Window
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(6, 62)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(120, 30)
		Me.Label6.TabIndex = 6
		Me.Label6.Text = "Message Text used on the Appointment form"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.AcceptButton = Me.cmdOk
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCncl
		Me.ClientSize = New System.Drawing.Size(497, 161)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.cmdCncl)
		Me.Controls.Add(Me.cmdOk)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmCstmzMsg"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Customize Message"
		Me.Panel1.ResumeLayout(False)
		Me.fraLLF.ResumeLayout(False)
		Me.fraLLF.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents fraLLF As System.Windows.Forms.GroupBox
    Public WithEvents txtMsgURL As System.Windows.Forms.TextBox
    Public WithEvents txtMsgHprlnk As System.Windows.Forms.TextBox
    Public WithEvents txtMsgTxt As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
#End Region
End Class
