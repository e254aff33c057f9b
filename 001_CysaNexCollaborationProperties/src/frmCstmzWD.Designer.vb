Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCstmzWD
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
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents txtHstNm As System.Windows.Forms.TextBox
	Public WithEvents txtSrvcPrvdr As System.Windows.Forms.TextBox
	Public WithEvents txtBrndNm As System.Windows.Forms.TextBox
	Public WithEvents lblNt As System.Windows.Forms.Label
	Public WithEvents lblNtTxt As System.Windows.Forms.Label
	Public WithEvents lblCtn As System.Windows.Forms.Label
	Public WithEvents lblHstNm As System.Windows.Forms.Label
	Public WithEvents lblSrvcPrvdr As System.Windows.Forms.Label
	Public WithEvents lblBrndNm As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblCtnTxt As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCstmzWD))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCncl = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.txtHstNm = New System.Windows.Forms.TextBox
        Me.txtSrvcPrvdr = New System.Windows.Forms.TextBox
        Me.txtBrndNm = New System.Windows.Forms.TextBox
        Me.lblNt = New System.Windows.Forms.Label
        Me.lblNtTxt = New System.Windows.Forms.Label
        Me.lblCtn = New System.Windows.Forms.Label
        Me.lblHstNm = New System.Windows.Forms.Label
        Me.lblSrvcPrvdr = New System.Windows.Forms.Label
        Me.lblBrndNm = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblCtnTxt = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdCncl
        '
        Me.cmdCncl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCncl.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCncl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCncl.Location = New System.Drawing.Point(176, 256)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCncl.Size = New System.Drawing.Size(65, 25)
        Me.cmdCncl.TabIndex = 12
        Me.cmdCncl.Text = "Cancel"
        Me.cmdCncl.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(104, 256)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(65, 25)
        Me.cmdOK.TabIndex = 11
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'txtHstNm
        '
        Me.txtHstNm.AcceptsReturn = True
        Me.txtHstNm.BackColor = System.Drawing.SystemColors.Window
        Me.txtHstNm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHstNm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHstNm.Location = New System.Drawing.Point(104, 192)
        Me.txtHstNm.MaxLength = 0
        Me.txtHstNm.Name = "txtHstNm"
        Me.txtHstNm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHstNm.Size = New System.Drawing.Size(225, 19)
        Me.txtHstNm.TabIndex = 6
        '
        'txtSrvcPrvdr
        '
        Me.txtSrvcPrvdr.AcceptsReturn = True
        Me.txtSrvcPrvdr.BackColor = System.Drawing.SystemColors.Window
        Me.txtSrvcPrvdr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSrvcPrvdr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSrvcPrvdr.Location = New System.Drawing.Point(104, 144)
        Me.txtSrvcPrvdr.MaxLength = 0
        Me.txtSrvcPrvdr.Name = "txtSrvcPrvdr"
        Me.txtSrvcPrvdr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSrvcPrvdr.Size = New System.Drawing.Size(225, 19)
        Me.txtSrvcPrvdr.TabIndex = 5
        '
        'txtBrndNm
        '
        Me.txtBrndNm.AcceptsReturn = True
        Me.txtBrndNm.BackColor = System.Drawing.SystemColors.Window
        Me.txtBrndNm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBrndNm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBrndNm.Location = New System.Drawing.Point(104, 96)
        Me.txtBrndNm.MaxLength = 0
        Me.txtBrndNm.Name = "txtBrndNm"
        Me.txtBrndNm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBrndNm.Size = New System.Drawing.Size(225, 19)
        Me.txtBrndNm.TabIndex = 4
        '
        'lblNt
        '
        Me.lblNt.BackColor = System.Drawing.SystemColors.Control
        Me.lblNt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNt.Location = New System.Drawing.Point(16, 56)
        Me.lblNt.Name = "lblNt"
        Me.lblNt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNt.Size = New System.Drawing.Size(57, 17)
        Me.lblNt.TabIndex = 14
        Me.lblNt.Text = "NOTE:"
        Me.lblNt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNtTxt
        '
        Me.lblNtTxt.BackColor = System.Drawing.SystemColors.Control
        Me.lblNtTxt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNtTxt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNtTxt.Location = New System.Drawing.Point(80, 56)
        Me.lblNtTxt.Name = "lblNtTxt"
        Me.lblNtTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNtTxt.Size = New System.Drawing.Size(193, 33)
        Me.lblNtTxt.TabIndex = 13
        Me.lblNtTxt.Text = "The values for these parameters are obtained from WebDialogs."
        '
        'lblCtn
        '
        Me.lblCtn.BackColor = System.Drawing.SystemColors.Control
        Me.lblCtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCtn.Location = New System.Drawing.Point(8, 8)
        Me.lblCtn.Name = "lblCtn"
        Me.lblCtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCtn.Size = New System.Drawing.Size(65, 17)
        Me.lblCtn.TabIndex = 10
        Me.lblCtn.Text = "CAUTION:"
        '
        'lblHstNm
        '
        Me.lblHstNm.BackColor = System.Drawing.SystemColors.Control
        Me.lblHstNm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHstNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHstNm.Location = New System.Drawing.Point(104, 216)
        Me.lblHstNm.Name = "lblHstNm"
        Me.lblHstNm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHstNm.Size = New System.Drawing.Size(225, 17)
        Me.lblHstNm.TabIndex = 9
        Me.lblHstNm.Text = "(http://www.conferenceservers.com)"
        '
        'lblSrvcPrvdr
        '
        Me.lblSrvcPrvdr.BackColor = System.Drawing.SystemColors.Control
        Me.lblSrvcPrvdr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSrvcPrvdr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSrvcPrvdr.Location = New System.Drawing.Point(104, 168)
        Me.lblSrvcPrvdr.Name = "lblSrvcPrvdr"
        Me.lblSrvcPrvdr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSrvcPrvdr.Size = New System.Drawing.Size(225, 17)
        Me.lblSrvcPrvdr.TabIndex = 8
        Me.lblSrvcPrvdr.Text = "(e.g. WD1)"
        '
        'lblBrndNm
        '
        Me.lblBrndNm.BackColor = System.Drawing.SystemColors.Control
        Me.lblBrndNm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBrndNm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBrndNm.Location = New System.Drawing.Point(104, 120)
        Me.lblBrndNm.Name = "lblBrndNm"
        Me.lblBrndNm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBrndNm.Size = New System.Drawing.Size(225, 17)
        Me.lblBrndNm.TabIndex = 7
        Me.lblBrndNm.Text = "(e.g. WebDialogsExecutive)"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(17, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(81, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Host Name:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(17, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(81, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Brand Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(1, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Service Provider:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCtnTxt
        '
        Me.lblCtnTxt.BackColor = System.Drawing.SystemColors.Control
        Me.lblCtnTxt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCtnTxt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCtnTxt.Location = New System.Drawing.Point(80, 8)
        Me.lblCtnTxt.Name = "lblCtnTxt"
        Me.lblCtnTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCtnTxt.Size = New System.Drawing.Size(257, 81)
        Me.lblCtnTxt.TabIndex = 0
        Me.lblCtnTxt.Text = resources.GetString("lblCtnTxt.Text")
        '
        'frmCstmzWD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(343, 290)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCncl)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtHstNm)
        Me.Controls.Add(Me.txtSrvcPrvdr)
        Me.Controls.Add(Me.txtBrndNm)
        Me.Controls.Add(Me.lblNt)
        Me.Controls.Add(Me.lblNtTxt)
        Me.Controls.Add(Me.lblCtn)
        Me.Controls.Add(Me.lblHstNm)
        Me.Controls.Add(Me.lblSrvcPrvdr)
        Me.Controls.Add(Me.lblBrndNm)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCtnTxt)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmCstmzWD"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize WebDialogs Information"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
