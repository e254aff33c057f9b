<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
    Friend WithEvents grpLicense As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdLcns As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.grpLicense = New System.Windows.Forms.GroupBox()
        Me.cmdLcns = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpCmdBr = New System.Windows.Forms.GroupBox()
        Me.cmdCB = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpBtns = New System.Windows.Forms.GroupBox()
        Me.cmdBtn7 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdBtn6 = New System.Windows.Forms.Button()
        Me.cmdBtn5 = New System.Windows.Forms.Button()
        Me.btnGlblStngs = New System.Windows.Forms.Button()
        Me.cmdBtn4 = New System.Windows.Forms.Button()
        Me.cmdBtn3 = New System.Windows.Forms.Button()
        Me.cmdBtn2 = New System.Windows.Forms.Button()
        Me.cmdBtn1 = New System.Windows.Forms.Button()
        Me.cmdBtn0 = New System.Windows.Forms.Button()
        Me.grpLogo = New System.Windows.Forms.GroupBox()
        Me.cmdChngLogo = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpMsgLnk = New System.Windows.Forms.GroupBox()
        Me.cmdChngMsg = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpCstmURL = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpMsclns = New System.Windows.Forms.GroupBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpAbt = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblCSP = New System.Windows.Forms.Label()
        Me.lblLcnsdTo = New System.Windows.Forms.Label()
        Me.pctCSPLogo = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblVrsn = New System.Windows.Forms.Label()
        Me.pctLogo = New System.Windows.Forms.PictureBox()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFlPth = New System.Windows.Forms.Label()
        Me.grpLicense.SuspendLayout()
        Me.grpCmdBr.SuspendLayout()
        Me.grpBtns.SuspendLayout()
        Me.grpLogo.SuspendLayout()
        Me.grpMsgLnk.SuspendLayout()
        Me.grpCstmURL.SuspendLayout()
        Me.grpMsclns.SuspendLayout()
        Me.grpAbt.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pctCSPLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpLicense
        '
        Me.grpLicense.Controls.Add(Me.cmdLcns)
        Me.grpLicense.Controls.Add(Me.Label1)
        Me.grpLicense.Location = New System.Drawing.Point(12, 12)
        Me.grpLicense.Name = "grpLicense"
        Me.grpLicense.Size = New System.Drawing.Size(539, 92)
        Me.grpLicense.TabIndex = 0
        Me.grpLicense.TabStop = False
        Me.grpLicense.Text = "Product License  "
        '
        'cmdLcns
        '
        Me.cmdLcns.Location = New System.Drawing.Point(399, 63)
        Me.cmdLcns.Name = "cmdLcns"
        Me.cmdLcns.Size = New System.Drawing.Size(133, 23)
        Me.cmdLcns.TabIndex = 1
        Me.cmdLcns.Text = "Change the License..."
        Me.cmdLcns.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(518, 45)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'grpCmdBr
        '
        Me.grpCmdBr.Controls.Add(Me.cmdCB)
        Me.grpCmdBr.Controls.Add(Me.Label2)
        Me.grpCmdBr.Location = New System.Drawing.Point(12, 110)
        Me.grpCmdBr.Name = "grpCmdBr"
        Me.grpCmdBr.Size = New System.Drawing.Size(539, 43)
        Me.grpCmdBr.TabIndex = 1
        Me.grpCmdBr.TabStop = False
        Me.grpCmdBr.Text = "Ribbon"
        '
        'cmdCB
        '
        Me.cmdCB.Location = New System.Drawing.Point(399, 11)
        Me.cmdCB.Name = "cmdCB"
        Me.cmdCB.Size = New System.Drawing.Size(133, 23)
        Me.cmdCB.TabIndex = 1
        Me.cmdCB.Text = "Change the Ribbon..."
        Me.cmdCB.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Customize the Ribbon."
        '
        'grpBtns
        '
        Me.grpBtns.Controls.Add(Me.cmdBtn7)
        Me.grpBtns.Controls.Add(Me.Button1)
        Me.grpBtns.Controls.Add(Me.cmdBtn6)
        Me.grpBtns.Controls.Add(Me.cmdBtn5)
        Me.grpBtns.Controls.Add(Me.btnGlblStngs)
        Me.grpBtns.Controls.Add(Me.cmdBtn4)
        Me.grpBtns.Controls.Add(Me.cmdBtn3)
        Me.grpBtns.Controls.Add(Me.cmdBtn2)
        Me.grpBtns.Controls.Add(Me.cmdBtn1)
        Me.grpBtns.Controls.Add(Me.cmdBtn0)
        Me.grpBtns.Location = New System.Drawing.Point(12, 159)
        Me.grpBtns.Name = "grpBtns"
        Me.grpBtns.Size = New System.Drawing.Size(540, 83)
        Me.grpBtns.TabIndex = 2
        Me.grpBtns.TabStop = False
        Me.grpBtns.Text = "Buttons  "
        '
        'cmdBtn7
        '
        Me.cmdBtn7.Location = New System.Drawing.Point(377, 48)
        Me.cmdBtn7.Name = "cmdBtn7"
        Me.cmdBtn7.Size = New System.Drawing.Size(75, 23)
        Me.cmdBtn7.TabIndex = 7
        Me.cmdBtn7.Tag = "7"
        Me.cmdBtn7.Text = "Button 7..."
        Me.cmdBtn7.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(7, 48)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Customization Guide..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmdBtn6
        '
        Me.cmdBtn6.Location = New System.Drawing.Point(296, 48)
        Me.cmdBtn6.Name = "cmdBtn6"
        Me.cmdBtn6.Size = New System.Drawing.Size(75, 23)
        Me.cmdBtn6.TabIndex = 6
        Me.cmdBtn6.Tag = "6"
        Me.cmdBtn6.Text = "Button 6..."
        Me.cmdBtn6.UseVisualStyleBackColor = True
        '
        'cmdBtn5
        '
        Me.cmdBtn5.Location = New System.Drawing.Point(215, 48)
        Me.cmdBtn5.Name = "cmdBtn5"
        Me.cmdBtn5.Size = New System.Drawing.Size(75, 23)
        Me.cmdBtn5.TabIndex = 5
        Me.cmdBtn5.Tag = "5"
        Me.cmdBtn5.Text = "Button 5..."
        Me.cmdBtn5.UseVisualStyleBackColor = True
        '
        'btnGlblStngs
        '
        Me.btnGlblStngs.Location = New System.Drawing.Point(6, 19)
        Me.btnGlblStngs.Name = "btnGlblStngs"
        Me.btnGlblStngs.Size = New System.Drawing.Size(123, 23)
        Me.btnGlblStngs.TabIndex = 5
        Me.btnGlblStngs.Text = "Global Settings... "
        Me.btnGlblStngs.UseVisualStyleBackColor = True
        '
        'cmdBtn4
        '
        Me.cmdBtn4.Location = New System.Drawing.Point(134, 48)
        Me.cmdBtn4.Name = "cmdBtn4"
        Me.cmdBtn4.Size = New System.Drawing.Size(75, 23)
        Me.cmdBtn4.TabIndex = 4
        Me.cmdBtn4.Tag = "4"
        Me.cmdBtn4.Text = "Button 4..."
        Me.cmdBtn4.UseVisualStyleBackColor = True
        '
        'cmdBtn3
        '
        Me.cmdBtn3.Location = New System.Drawing.Point(377, 19)
        Me.cmdBtn3.Name = "cmdBtn3"
        Me.cmdBtn3.Size = New System.Drawing.Size(75, 23)
        Me.cmdBtn3.TabIndex = 3
        Me.cmdBtn3.Tag = "3"
        Me.cmdBtn3.Text = "Button 3..."
        Me.cmdBtn3.UseVisualStyleBackColor = True
        '
        'cmdBtn2
        '
        Me.cmdBtn2.Location = New System.Drawing.Point(296, 19)
        Me.cmdBtn2.Name = "cmdBtn2"
        Me.cmdBtn2.Size = New System.Drawing.Size(75, 23)
        Me.cmdBtn2.TabIndex = 2
        Me.cmdBtn2.Tag = "2"
        Me.cmdBtn2.Text = "Button 2..."
        Me.cmdBtn2.UseVisualStyleBackColor = True
        '
        'cmdBtn1
        '
        Me.cmdBtn1.Location = New System.Drawing.Point(215, 19)
        Me.cmdBtn1.Name = "cmdBtn1"
        Me.cmdBtn1.Size = New System.Drawing.Size(75, 23)
        Me.cmdBtn1.TabIndex = 1
        Me.cmdBtn1.Tag = "1"
        Me.cmdBtn1.Text = "Button 1..."
        Me.cmdBtn1.UseVisualStyleBackColor = True
        '
        'cmdBtn0
        '
        Me.cmdBtn0.Location = New System.Drawing.Point(134, 19)
        Me.cmdBtn0.Name = "cmdBtn0"
        Me.cmdBtn0.Size = New System.Drawing.Size(75, 23)
        Me.cmdBtn0.TabIndex = 0
        Me.cmdBtn0.Tag = "0"
        Me.cmdBtn0.Text = "Button 0..."
        Me.cmdBtn0.UseVisualStyleBackColor = True
        '
        'grpLogo
        '
        Me.grpLogo.Controls.Add(Me.cmdChngLogo)
        Me.grpLogo.Controls.Add(Me.Label3)
        Me.grpLogo.Location = New System.Drawing.Point(12, 248)
        Me.grpLogo.Name = "grpLogo"
        Me.grpLogo.Size = New System.Drawing.Size(540, 38)
        Me.grpLogo.TabIndex = 3
        Me.grpLogo.TabStop = False
        Me.grpLogo.Text = "Logo  "
        '
        'cmdChngLogo
        '
        Me.cmdChngLogo.Location = New System.Drawing.Point(399, 11)
        Me.cmdChngLogo.Name = "cmdChngLogo"
        Me.cmdChngLogo.Size = New System.Drawing.Size(135, 23)
        Me.cmdChngLogo.TabIndex = 1
        Me.cmdChngLogo.Text = "Change the Logo..."
        Me.cmdChngLogo.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(228, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Customize the Logo, Hyperlink, and Logo Text."
        '
        'grpMsgLnk
        '
        Me.grpMsgLnk.Controls.Add(Me.cmdChngMsg)
        Me.grpMsgLnk.Controls.Add(Me.Label4)
        Me.grpMsgLnk.Location = New System.Drawing.Point(12, 292)
        Me.grpMsgLnk.Name = "grpMsgLnk"
        Me.grpMsgLnk.Size = New System.Drawing.Size(539, 41)
        Me.grpMsgLnk.TabIndex = 4
        Me.grpMsgLnk.TabStop = False
        Me.grpMsgLnk.Text = "Message Link  "
        Me.grpMsgLnk.Visible = False
        '
        'cmdChngMsg
        '
        Me.cmdChngMsg.Location = New System.Drawing.Point(399, 11)
        Me.cmdChngMsg.Name = "cmdChngMsg"
        Me.cmdChngMsg.Size = New System.Drawing.Size(135, 23)
        Me.cmdChngMsg.TabIndex = 1
        Me.cmdChngMsg.Text = "Change the Message..."
        Me.cmdChngMsg.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(245, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Customize the Message URL, Hyperlink, and Text."
        '
        'grpCstmURL
        '
        Me.grpCstmURL.Controls.Add(Me.Command1)
        Me.grpCstmURL.Controls.Add(Me.Label5)
        Me.grpCstmURL.Location = New System.Drawing.Point(14, 339)
        Me.grpCstmURL.Name = "grpCstmURL"
        Me.grpCstmURL.Size = New System.Drawing.Size(538, 48)
        Me.grpCstmURL.TabIndex = 5
        Me.grpCstmURL.TabStop = False
        Me.grpCstmURL.Text = "Customization URL "
        Me.grpCstmURL.Visible = False
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(397, 19)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(135, 23)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "Change the URL..."
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(230, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Customize the URL of the Cutomization Cookie."
        '
        'grpMsclns
        '
        Me.grpMsclns.Controls.Add(Me.Command2)
        Me.grpMsclns.Controls.Add(Me.Label6)
        Me.grpMsclns.Location = New System.Drawing.Point(13, 393)
        Me.grpMsclns.Name = "grpMsclns"
        Me.grpMsclns.Size = New System.Drawing.Size(537, 46)
        Me.grpMsclns.TabIndex = 6
        Me.grpMsclns.TabStop = False
        Me.grpMsclns.Text = "Miscellaneous  "
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(390, 16)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(141, 23)
        Me.Command2.TabIndex = 1
        Me.Command2.Text = "Change Miscellaneous ..."
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(304, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Customize Separator Text, Option Tab Caption, and Language."
        '
        'grpAbt
        '
        Me.grpAbt.Controls.Add(Me.Panel1)
        Me.grpAbt.Controls.Add(Me.Label8)
        Me.grpAbt.Controls.Add(Me.lblVrsn)
        Me.grpAbt.Controls.Add(Me.pctLogo)
        Me.grpAbt.Location = New System.Drawing.Point(13, 445)
        Me.grpAbt.Name = "grpAbt"
        Me.grpAbt.Size = New System.Drawing.Size(538, 184)
        Me.grpAbt.TabIndex = 7
        Me.grpAbt.TabStop = False
        Me.grpAbt.Text = "About"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblCSP)
        Me.Panel1.Controls.Add(Me.lblLcnsdTo)
        Me.Panel1.Controls.Add(Me.pctCSPLogo)
        Me.Panel1.Location = New System.Drawing.Point(6, 67)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(528, 99)
        Me.Panel1.TabIndex = 3
        '
        'lblCSP
        '
        Me.lblCSP.AutoSize = True
        Me.lblCSP.Location = New System.Drawing.Point(104, 21)
        Me.lblCSP.Name = "lblCSP"
        Me.lblCSP.Size = New System.Drawing.Size(39, 13)
        Me.lblCSP.TabIndex = 2
        Me.lblCSP.Text = "Label9"
        '
        'lblLcnsdTo
        '
        Me.lblLcnsdTo.AutoSize = True
        Me.lblLcnsdTo.Location = New System.Drawing.Point(104, 8)
        Me.lblLcnsdTo.Name = "lblLcnsdTo"
        Me.lblLcnsdTo.Size = New System.Drawing.Size(133, 13)
        Me.lblLcnsdTo.TabIndex = 1
        Me.lblLcnsdTo.Text = "This product is licensed to:"
        '
        'pctCSPLogo
        '
        Me.pctCSPLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pctCSPLogo.Location = New System.Drawing.Point(4, 6)
        Me.pctCSPLogo.Name = "pctCSPLogo"
        Me.pctCSPLogo.Padding = New System.Windows.Forms.Padding(2)
        Me.pctCSPLogo.Size = New System.Drawing.Size(90, 55)
        Me.pctCSPLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctCSPLogo.TabIndex = 0
        Me.pctCSPLogo.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(97, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(243, 33)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Copyright (c) 2005 - 2013 RENRAVEL Technologies, Inc. All rights reserved."
        '
        'lblVrsn
        '
        Me.lblVrsn.AutoSize = True
        Me.lblVrsn.Location = New System.Drawing.Point(98, 17)
        Me.lblVrsn.Name = "lblVrsn"
        Me.lblVrsn.Size = New System.Drawing.Size(231, 13)
        Me.lblVrsn.TabIndex = 1
        Me.lblVrsn.Text = "RENRAVEL Technologies Collaboration Addin Version: "
        '
        'pctLogo
        '
        Me.pctLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pctLogo.Location = New System.Drawing.Point(10, 20)
        Me.pctLogo.Name = "pctLogo"
        Me.pctLogo.Padding = New System.Windows.Forms.Padding(2)
        Me.pctLogo.Size = New System.Drawing.Size(73, 41)
        Me.pctLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctLogo.TabIndex = 0
        Me.pctLogo.TabStop = False
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(226, 635)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 8
        Me.cmdDone.Text = "Done"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(-1, 656)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "File Path:"
        '
        'lblFlPth
        '
        Me.lblFlPth.AutoSize = True
        Me.lblFlPth.Location = New System.Drawing.Point(56, 656)
        Me.lblFlPth.Name = "lblFlPth"
        Me.lblFlPth.Size = New System.Drawing.Size(41, 13)
        Me.lblFlPth.TabIndex = 10
        Me.lblFlPth.Text = "lblFlPth"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(557, 668)
        Me.Controls.Add(Me.lblFlPth)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.grpAbt)
        Me.Controls.Add(Me.grpMsclns)
        Me.Controls.Add(Me.grpCstmURL)
        Me.Controls.Add(Me.grpMsgLnk)
        Me.Controls.Add(Me.grpLogo)
        Me.Controls.Add(Me.grpBtns)
        Me.Controls.Add(Me.grpCmdBr)
        Me.Controls.Add(Me.grpLicense)
        Me.Name = "frmMain"
        Me.Text = "Collaboration Scheduler Customization"
        Me.grpLicense.ResumeLayout(False)
        Me.grpCmdBr.ResumeLayout(False)
        Me.grpCmdBr.PerformLayout()
        Me.grpBtns.ResumeLayout(False)
        Me.grpLogo.ResumeLayout(False)
        Me.grpLogo.PerformLayout()
        Me.grpMsgLnk.ResumeLayout(False)
        Me.grpMsgLnk.PerformLayout()
        Me.grpCstmURL.ResumeLayout(False)
        Me.grpCstmURL.PerformLayout()
        Me.grpMsclns.ResumeLayout(False)
        Me.grpMsclns.PerformLayout()
        Me.grpAbt.ResumeLayout(False)
        Me.grpAbt.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pctCSPLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpCmdBr As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdCB As System.Windows.Forms.Button
    Friend WithEvents grpBtns As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBtn0 As System.Windows.Forms.Button
    Friend WithEvents btnGlblStngs As System.Windows.Forms.Button
    Friend WithEvents cmdBtn4 As System.Windows.Forms.Button
    Friend WithEvents cmdBtn3 As System.Windows.Forms.Button
    Friend WithEvents cmdBtn2 As System.Windows.Forms.Button
    Friend WithEvents cmdBtn1 As System.Windows.Forms.Button
    Friend WithEvents grpLogo As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdChngLogo As System.Windows.Forms.Button
    Friend WithEvents grpMsgLnk As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdChngMsg As System.Windows.Forms.Button
    Friend WithEvents grpCstmURL As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents grpMsclns As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents grpAbt As System.Windows.Forms.GroupBox
    Friend WithEvents pctLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblVrsn As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCSP As System.Windows.Forms.Label
    Friend WithEvents lblLcnsdTo As System.Windows.Forms.Label
    Friend WithEvents pctCSPLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblFlPth As System.Windows.Forms.Label
    Friend WithEvents cmdBtn6 As System.Windows.Forms.Button
    Friend WithEvents cmdBtn5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdBtn7 As System.Windows.Forms.Button
End Class
