<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCstmzUrl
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
    Public WithEvents txtCkURL As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents fraCkURL As System.Windows.Forms.GroupBox
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents cmdCncl As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraCkURL = New System.Windows.Forms.GroupBox
        Me.txtCkURL = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCncl = New System.Windows.Forms.Button
        Me.chkCookie = New System.Windows.Forms.CheckBox
        Me.fraCkURL.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraCkURL
        '
        Me.fraCkURL.BackColor = System.Drawing.SystemColors.Control
        Me.fraCkURL.Controls.Add(Me.chkCookie)
        Me.fraCkURL.Controls.Add(Me.txtCkURL)
        Me.fraCkURL.Controls.Add(Me.Label2)
        Me.fraCkURL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCkURL.Location = New System.Drawing.Point(12, 8)
        Me.fraCkURL.Name = "fraCkURL"
        Me.fraCkURL.Padding = New System.Windows.Forms.Padding(0)
        Me.fraCkURL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCkURL.Size = New System.Drawing.Size(469, 67)
        Me.fraCkURL.TabIndex = 3
        Me.fraCkURL.TabStop = False
        Me.fraCkURL.Text = "Cookies "
        '
        'txtCkURL
        '
        Me.txtCkURL.AcceptsReturn = True
        Me.txtCkURL.BackColor = System.Drawing.SystemColors.Window
        Me.txtCkURL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCkURL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCkURL.Location = New System.Drawing.Point(91, 39)
        Me.txtCkURL.MaxLength = 0
        Me.txtCkURL.Name = "txtCkURL"
        Me.txtCkURL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCkURL.Size = New System.Drawing.Size(373, 19)
        Me.txtCkURL.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Cookie URL:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(308, 81)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(81, 25)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'cmdCncl
        '
        Me.cmdCncl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCncl.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCncl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCncl.Location = New System.Drawing.Point(395, 81)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCncl.Size = New System.Drawing.Size(81, 25)
        Me.cmdCncl.TabIndex = 2
        Me.cmdCncl.Text = "Cancel"
        Me.cmdCncl.UseVisualStyleBackColor = False
        '
        'chkCookie
        '
        Me.chkCookie.AutoSize = True
        Me.chkCookie.Location = New System.Drawing.Point(12, 16)
        Me.chkCookie.Name = "chkCookie"
        Me.chkCookie.Size = New System.Drawing.Size(255, 17)
        Me.chkCookie.TabIndex = 5
        Me.chkCookie.Text = "Check this to use Cookies to configure the addin"
        Me.chkCookie.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCookie.UseVisualStyleBackColor = True
        '
        'frmCstmzUrl
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(488, 112)
        Me.Controls.Add(Me.fraCkURL)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCncl)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmCstmzUrl"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize Cookie URL"
        Me.fraCkURL.ResumeLayout(False)
        Me.fraCkURL.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkCookie As System.Windows.Forms.CheckBox
#End Region
End Class
