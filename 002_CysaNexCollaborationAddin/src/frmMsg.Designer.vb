<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsg
    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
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

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMsg))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pctrCrtcl = New System.Windows.Forms.PictureBox
        Me.pctrInfrmtn = New System.Windows.Forms.PictureBox
        Me.lblMsg = New System.Windows.Forms.Label
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        CType(Me.pctrCrtcl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctrInfrmtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.Controls.Add(Me.pctrCrtcl)
        Me.Panel1.Controls.Add(Me.pctrInfrmtn)
        Me.Panel1.Controls.Add(Me.lblMsg)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(401, 56)
        Me.Panel1.TabIndex = 5
        '
        'pctrCrtcl
        '
        Me.pctrCrtcl.Image = CType(resources.GetObject("pctrCrtcl.Image"), System.Drawing.Image)
        Me.pctrCrtcl.Location = New System.Drawing.Point(3, 3)
        Me.pctrCrtcl.Name = "pctrCrtcl"
        Me.pctrCrtcl.Size = New System.Drawing.Size(32, 32)
        Me.pctrCrtcl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctrCrtcl.TabIndex = 5
        Me.pctrCrtcl.TabStop = False
        Me.pctrCrtcl.Visible = False
        '
        'pctrInfrmtn
        '
        Me.pctrInfrmtn.Image = CType(resources.GetObject("pctrInfrmtn.Image"), System.Drawing.Image)
        Me.pctrInfrmtn.Location = New System.Drawing.Point(3, 3)
        Me.pctrInfrmtn.Name = "pctrInfrmtn"
        Me.pctrInfrmtn.Size = New System.Drawing.Size(32, 32)
        Me.pctrInfrmtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctrInfrmtn.TabIndex = 4
        Me.pctrInfrmtn.TabStop = False
        Me.pctrInfrmtn.Visible = False
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Location = New System.Drawing.Point(41, 3)
        Me.lblMsg.MaximumSize = New System.Drawing.Size(400, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(356, 26)
        Me.lblMsg.TabIndex = 2
        Me.lblMsg.Text = "Message ID 1000 - The Collaboration Addin has been registered with Northwind Soft" & _
            "ware, Inc."
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(270, 68)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Visible = False
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.OK_Button.Location = New System.Drawing.Point(343, 68)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "OK"
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button1.Location = New System.Drawing.Point(311, 97)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Copy to ClipBoard"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(420, 127)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(798, 1500)
        Me.MinimizeBox = False
        Me.Name = "frmMsg"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Collaboration Addin for Outlook"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pctrCrtcl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctrInfrmtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pctrCrtcl As System.Windows.Forms.PictureBox
    Friend WithEvents pctrInfrmtn As System.Windows.Forms.PictureBox
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
