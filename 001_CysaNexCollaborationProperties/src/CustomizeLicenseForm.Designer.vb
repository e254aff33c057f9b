<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomizeLicenseForm
    Inherits System.Windows.Forms.Form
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
    Public WithEvents cmdCncl As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdCncl = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.fraLcns = New System.Windows.Forms.GroupBox
        Me.txtPrdctKy = New System.Windows.Forms.TextBox
        Me.txtCrprtnNm = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.fraLcns.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCncl
        '
        Me.cmdCncl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCncl.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCncl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCncl.Location = New System.Drawing.Point(417, 143)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCncl.Size = New System.Drawing.Size(81, 25)
        Me.cmdCncl.TabIndex = 4
        Me.cmdCncl.Text = "Cancel"
        Me.cmdCncl.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(330, 143)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.fraLcns)
        Me.Panel1.Location = New System.Drawing.Point(1, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(509, 137)
        Me.Panel1.TabIndex = 5
        '
        'fraLcns
        '
        Me.fraLcns.BackColor = System.Drawing.SystemColors.Window
        Me.fraLcns.Controls.Add(Me.txtPrdctKy)
        Me.fraLcns.Controls.Add(Me.txtCrprtnNm)
        Me.fraLcns.Controls.Add(Me.Label5)
        Me.fraLcns.Controls.Add(Me.Label6)
        Me.fraLcns.Controls.Add(Me.Label7)
        Me.fraLcns.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLcns.Location = New System.Drawing.Point(11, 12)
        Me.fraLcns.Name = "fraLcns"
        Me.fraLcns.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLcns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLcns.Size = New System.Drawing.Size(485, 111)
        Me.fraLcns.TabIndex = 1
        Me.fraLcns.TabStop = False
        Me.fraLcns.Text = "Product License  "
        '
        'txtPrdctKy
        '
        Me.txtPrdctKy.AcceptsReturn = True
        Me.txtPrdctKy.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrdctKy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrdctKy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrdctKy.Location = New System.Drawing.Point(121, 49)
        Me.txtPrdctKy.MaxLength = 0
        Me.txtPrdctKy.Name = "txtPrdctKy"
        Me.txtPrdctKy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrdctKy.Size = New System.Drawing.Size(361, 20)
        Me.txtPrdctKy.TabIndex = 1
        '
        'txtCrprtnNm
        '
        Me.txtCrprtnNm.AcceptsReturn = True
        Me.txtCrprtnNm.BackColor = System.Drawing.SystemColors.Window
        Me.txtCrprtnNm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCrprtnNm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCrprtnNm.Location = New System.Drawing.Point(121, 75)
        Me.txtCrprtnNm.MaxLength = 0
        Me.txtCrprtnNm.Name = "txtCrprtnNm"
        Me.txtCrprtnNm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCrprtnNm.Size = New System.Drawing.Size(361, 20)
        Me.txtCrprtnNm.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(11, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(472, 33)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Do not change this information once you have registered your INI file with RENRAVEL T" & _
            "echnologies, Inc. If you need to change this information call your RENRAVEL Sales Rep" & _
            "resentative first."
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(3, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(112, 19)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Corporation Name"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(45, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(70, 19)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Product Key"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CustomizeLicenseForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(510, 179)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdCncl)
        Me.Controls.Add(Me.cmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmCstmzLcns"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize Product License"
        Me.Panel1.ResumeLayout(False)
        Me.fraLcns.ResumeLayout(False)
        Me.fraLcns.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents fraLcns As System.Windows.Forms.GroupBox
    Public WithEvents txtPrdctKy As System.Windows.Forms.TextBox
    Public WithEvents txtCrprtnNm As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
#End Region
End Class
