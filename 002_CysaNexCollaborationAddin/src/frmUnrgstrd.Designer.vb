<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnrgstrd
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
        Me.lblMsg = New System.Windows.Forms.Label
        Me.lblKey = New System.Windows.Forms.Label
        Me.cmdCntn = New System.Windows.Forms.Button
        Me.cmdRgstr = New System.Windows.Forms.Button
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.pctrLgo = New System.Windows.Forms.PictureBox
        Me.chkRgstrDAA = New System.Windows.Forms.CheckBox
        Me.btnPurchaseKey = New System.Windows.Forms.Button
        CType(Me.pctrLgo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMsg
        '
        Me.lblMsg.Location = New System.Drawing.Point(75, 13)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(315, 168)
        Me.lblMsg.TabIndex = 0
        Me.lblMsg.Text = "lblMsg"
        '
        'lblKey
        '
        Me.lblKey.AutoSize = True
        Me.lblKey.Location = New System.Drawing.Point(23, 187)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(81, 13)
        Me.lblKey.TabIndex = 1
        Me.lblKey.Text = "Enter Your Key:"
        '
        'cmdCntn
        '
        Me.cmdCntn.Location = New System.Drawing.Point(315, 210)
        Me.cmdCntn.Name = "cmdCntn"
        Me.cmdCntn.Size = New System.Drawing.Size(75, 23)
        Me.cmdCntn.TabIndex = 2
        Me.cmdCntn.Text = "Continue"
        Me.cmdCntn.UseVisualStyleBackColor = True
        '
        'cmdRgstr
        '
        Me.cmdRgstr.Location = New System.Drawing.Point(234, 210)
        Me.cmdRgstr.Name = "cmdRgstr"
        Me.cmdRgstr.Size = New System.Drawing.Size(75, 23)
        Me.cmdRgstr.TabIndex = 3
        Me.cmdRgstr.Text = "Activate"
        Me.cmdRgstr.UseVisualStyleBackColor = True
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(110, 184)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(280, 20)
        Me.txtKey.TabIndex = 4
        '
        'pctrLgo
        '
        Me.pctrLgo.Location = New System.Drawing.Point(9, 13)
        Me.pctrLgo.Name = "pctrLgo"
        Me.pctrLgo.Size = New System.Drawing.Size(60, 42)
        Me.pctrLgo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctrLgo.TabIndex = 5
        Me.pctrLgo.TabStop = False
        '
        'chkRgstrDAA
        '
        Me.chkRgstrDAA.AutoSize = True
        Me.chkRgstrDAA.Location = New System.Drawing.Point(26, 210)
        Me.chkRgstrDAA.Name = "chkRgstrDAA"
        Me.chkRgstrDAA.Size = New System.Drawing.Size(100, 17)
        Me.chkRgstrDAA.TabIndex = 6
        Me.chkRgstrDAA.Text = "Don't ask again"
        Me.chkRgstrDAA.UseVisualStyleBackColor = True
        '
        'btnPurchaseKey
        '
        Me.btnPurchaseKey.Location = New System.Drawing.Point(132, 210)
        Me.btnPurchaseKey.Name = "btnPurchaseKey"
        Me.btnPurchaseKey.Size = New System.Drawing.Size(96, 23)
        Me.btnPurchaseKey.TabIndex = 7
        Me.btnPurchaseKey.Text = "Upgrade"
        Me.btnPurchaseKey.UseVisualStyleBackColor = True
        '
        'frmUnrgstrd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 245)
        Me.Controls.Add(Me.btnPurchaseKey)
        Me.Controls.Add(Me.chkRgstrDAA)
        Me.Controls.Add(Me.pctrLgo)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.cmdRgstr)
        Me.Controls.Add(Me.cmdCntn)
        Me.Controls.Add(Me.lblKey)
        Me.Controls.Add(Me.lblMsg)
        Me.Name = "frmUnrgstrd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Collaboration Scheduling Activation"
        CType(Me.pctrLgo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents cmdCntn As System.Windows.Forms.Button
    Friend WithEvents cmdRgstr As System.Windows.Forms.Button
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents pctrLgo As System.Windows.Forms.PictureBox
    Friend WithEvents chkRgstrDAA As System.Windows.Forms.CheckBox
    Friend WithEvents btnPurchaseKey As System.Windows.Forms.Button

End Class
