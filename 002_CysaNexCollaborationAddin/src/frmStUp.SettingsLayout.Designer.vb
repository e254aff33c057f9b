<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStUp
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStUp))
        Me.grpRmd = New System.Windows.Forms.GroupBox()
        Me.pnlCnsMsg = New System.Windows.Forms.Panel()
        Me.rdoCnsMsgP = New System.Windows.Forms.RadioButton()
        Me.rdoRmdP = New System.Windows.Forms.RadioButton()
        Me.rdoCnsMsg = New System.Windows.Forms.RadioButton()
        Me.rdoRmd = New System.Windows.Forms.RadioButton()
        Me.lblRmdTxt = New System.Windows.Forms.Label()
        Me.cmdCnsl = New System.Windows.Forms.Button()
        Me.cmdSv = New System.Windows.Forms.Button()
        Me.lblPrvt_Lbl = New System.Windows.Forms.Label()
        Me.lnkPrvt_Lbl = New System.Windows.Forms.LinkLabel()
        Me.txtStalSrvr = New System.Windows.Forms.TextBox()
        Me.lblStalSrvr = New System.Windows.Forms.Label()
        Me.lblBnr = New System.Windows.Forms.Label()
        Me.txtBnr = New System.Windows.Forms.TextBox()
        Me.lblBnrLbl = New System.Windows.Forms.Label()
        Me.lnkBnr = New System.Windows.Forms.LinkLabel()
        Me.pctrPrvt_Lgo = New System.Windows.Forms.PictureBox()
        Me.cmdRgstr = New System.Windows.Forms.Button()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.lblKey = New System.Windows.Forms.Label()
        Me.txtSysID = New System.Windows.Forms.TextBox()
        Me.lblSysID = New System.Windows.Forms.Label()
        Me.lblConfMtgID = New System.Windows.Forms.Label()
        Me.txtConfMtgID = New System.Windows.Forms.TextBox()
        Me.cmdGtKy = New System.Windows.Forms.Button()
        Me.chkSndBlnk = New System.Windows.Forms.CheckBox()
        Me.chkAllwOvrrd = New System.Windows.Forms.CheckBox()
        Me.lnkWbst = New System.Windows.Forms.LinkLabel()
        Me.chkRgstrDAA = New System.Windows.Forms.CheckBox()
        Me.pctrLgo = New System.Windows.Forms.PictureBox()
        Me.lblDlLgo = New System.Windows.Forms.Label()
        Me.lnkDlLgo = New System.Windows.Forms.LinkLabel()
        Me.lnkCstmLgo = New System.Windows.Forms.LinkLabel()
        Me.cmdCstmLgo = New System.Windows.Forms.Button()
        Me.btmTlTp = New System.Windows.Forms.ToolTip(Me.components)
        Me.timTblnMsg = New System.Windows.Forms.Timer()
        Me.lblStalAdd1 = New System.Windows.Forms.Label()
        Me.lblStalAdd2 = New System.Windows.Forms.Label()
        Me.cmdHlp = New System.Windows.Forms.Button()
        Me.lblErrMsg = New System.Windows.Forms.Label()
        Me.fbdLgo = New System.Windows.Forms.OpenFileDialog()
        Me.chkDsgnt = New System.Windows.Forms.CheckBox()
        Me.grpRmd.SuspendLayout()
        CType(Me.pctrPrvt_Lgo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctrLgo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpRmd
        '
        Me.grpRmd.Controls.Add(Me.pnlCnsMsg)
        Me.grpRmd.Controls.Add(Me.rdoRmdP)
        Me.grpRmd.Controls.Add(Me.rdoRmd)
        Me.grpRmd.Controls.Add(Me.lblRmdTxt)
        Me.grpRmd.Location = New System.Drawing.Point(294, 192)
        Me.grpRmd.Name = "grpRmd"
        Me.grpRmd.Size = New System.Drawing.Size(387, 136)
        Me.grpRmd.TabIndex = 12
        Me.grpRmd.TabStop = False
        '
        'pnlCnsMsg
        '
        Me.pnlCnsMsg.Controls.Add(Me.rdoCnsMsgP)
        Me.pnlCnsMsg.Controls.Add(Me.rdoCnsMsg)
        Me.pnlCnsMsg.Location = New System.Drawing.Point(161, 108)
        Me.pnlCnsMsg.Name = "pnlCnsMsg"
        Me.pnlCnsMsg.Size = New System.Drawing.Size(220, 19)
        Me.pnlCnsMsg.TabIndex = 9
        '
        'rdoCnsMsgP
        '
        Me.rdoCnsMsgP.AutoSize = True
        Me.rdoCnsMsgP.Location = New System.Drawing.Point(114, 0)
        Me.rdoCnsMsgP.Name = "rdoCnsMsgP"
        Me.rdoCnsMsgP.Size = New System.Drawing.Size(103, 17)
        Me.rdoCnsMsgP.TabIndex = 12
        Me.rdoCnsMsgP.TabStop = True
        Me.rdoCnsMsgP.Text = "Don't show again"
        Me.btmTlTp.SetToolTip(Me.rdoCnsMsgP, "This message is never deleted")
        Me.rdoCnsMsgP.UseVisualStyleBackColor = True
        '
        'rdoRmdP
        '
        Me.rdoRmdP.AutoSize = True
        Me.rdoRmdP.Location = New System.Drawing.Point(275, 89)
        Me.rdoRmdP.Name = "rdoRmdP"
        Me.rdoRmdP.Size = New System.Drawing.Size(103, 17)
        Me.rdoRmdP.TabIndex = 11
        Me.rdoRmdP.TabStop = True
        Me.rdoRmdP.Text = "Don't show again"
        Me.btmTlTp.SetToolTip(Me.rdoRmdP, "Reminders are never deleted.")
        Me.rdoRmdP.UseVisualStyleBackColor = True
        '
        'rdoCnsMsg
        '
        Me.rdoCnsMsg.AutoSize = True
        Me.rdoCnsMsg.Checked = True
        Me.rdoCnsMsg.Location = New System.Drawing.Point(0, 0)
        Me.rdoCnsMsg.Name = "rdoCnsMsg"
        Me.rdoCnsMsg.Size = New System.Drawing.Size(62, 17)
        Me.rdoCnsMsg.TabIndex = 9
        Me.rdoCnsMsg.TabStop = True
        Me.rdoCnsMsg.Text = "7 days"
        Me.btmTlTp.SetToolTip(Me.rdoCnsMsg, "Messages are removed after seven days.")
        Me.rdoCnsMsg.UseVisualStyleBackColor = True
        '
        'rdoRmd
        '
        Me.rdoRmd.AutoSize = True
        Me.rdoRmd.Checked = True
        Me.rdoRmd.Location = New System.Drawing.Point(161, 89)
        Me.rdoRmd.Name = "rdoRmd"
        Me.rdoRmd.Size = New System.Drawing.Size(62, 17)
        Me.rdoRmd.TabIndex = 8
        Me.rdoRmd.TabStop = True
        Me.rdoRmd.Text = "7 days"
        Me.btmTlTp.SetToolTip(Me.rdoRmd, "Reminders are removed after seven days.")
        Me.rdoRmd.UseVisualStyleBackColor = True
        '
        'lblRmdTxt
        '
        Me.lblRmdTxt.AutoSize = True
        Me.lblRmdTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point)
        Me.lblRmdTxt.Location = New System.Drawing.Point(111, 22)
        Me.lblRmdTxt.Name = "lblRmdTxt"
        Me.lblRmdTxt.Size = New System.Drawing.Size(348, 23)
        Me.lblRmdTxt.TabIndex = 4
        Me.lblRmdTxt.Text = "RENRAVEL Reminders and Confirmations Settings"
        '
        'cmdCnsl
        '
        Me.cmdCnsl.Location = New System.Drawing.Point(12, 576)
        Me.cmdCnsl.Name = "cmdCnsl"
        Me.cmdCnsl.Size = New System.Drawing.Size(75, 27)
        Me.cmdCnsl.TabIndex = 17
        Me.cmdCnsl.Text = "Cancel"
        Me.cmdCnsl.UseVisualStyleBackColor = True
        '
        'cmdSv
        '
        Me.cmdSv.Location = New System.Drawing.Point(94, 576)
        Me.cmdSv.Name = "cmdSv"
        Me.cmdSv.Size = New System.Drawing.Size(75, 27)
        Me.cmdSv.TabIndex = 18
        Me.cmdSv.Text = "Save"
        Me.cmdSv.UseVisualStyleBackColor = True
        '
        'lblPrvt_Lbl
        '
        Me.lblPrvt_Lbl.AutoSize = True
        Me.lblPrvt_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point)
        Me.lblPrvt_Lbl.Location = New System.Drawing.Point(512, 335)
        Me.lblPrvt_Lbl.Name = "lblPrvt_Lbl"
        Me.lblPrvt_Lbl.Size = New System.Drawing.Size(169, 23)
        Me.lblPrvt_Lbl.TabIndex = 12
        Me.lblPrvt_Lbl.Text = "Private Labeling"
        '
        'lnkPrvt_Lbl
        '
        Me.lnkPrvt_Lbl.ActiveLinkColor = System.Drawing.Color.Black
        Me.lnkPrvt_Lbl.AutoSize = True
        Me.lnkPrvt_Lbl.LinkColor = System.Drawing.Color.Black
        Me.lnkPrvt_Lbl.Location = New System.Drawing.Point(468, 361)
        Me.lnkPrvt_Lbl.Name = "lnkPrvt_Lbl"
        Me.lnkPrvt_Lbl.Size = New System.Drawing.Size(245, 13)
        Me.lnkPrvt_Lbl.TabIndex = 13
        Me.lnkPrvt_Lbl.TabStop = True
        Me.lnkPrvt_Lbl.Text = "Want your own logo in place of the RENRAVEL logo?"
        Me.lnkPrvt_Lbl.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'txtStalSrvr
        '
        Me.txtStalSrvr.Location = New System.Drawing.Point(373, 508)
        Me.txtStalSrvr.Name = "txtStalSrvr"
        Me.txtStalSrvr.ReadOnly = True
        Me.txtStalSrvr.Size = New System.Drawing.Size(186, 20)
        Me.txtStalSrvr.TabIndex = 5
        '
        'lblStalSrvr
        '
        Me.lblStalSrvr.AutoSize = True
        Me.lblStalSrvr.Location = New System.Drawing.Point(323, 511)
        Me.lblStalSrvr.Name = "lblStalSrvr"
        Me.lblStalSrvr.Size = New System.Drawing.Size(39, 13)
        Me.lblStalSrvr.TabIndex = 4
        Me.lblStalSrvr.Text = "Server"
        '
        'lblBnr
        '
        Me.lblBnr.AutoSize = True
        Me.lblBnr.Location = New System.Drawing.Point(44, 578)
        Me.lblBnr.Name = "lblBnr"
        Me.lblBnr.Size = New System.Drawing.Size(0, 13)
        Me.lblBnr.TabIndex = 23
        '
        'txtBnr
        '
        Me.txtBnr.AccessibleDescription = "This is the area where you can put personal information. You have the option to" & _
    " change the size of this box. This is where your version of JCAL (found under He" & _
    "lp) and this add-ins information will be put.  "
        Me.txtBnr.Location = New System.Drawing.Point(294, 38)
        Me.txtBnr.Multiline = True
        Me.txtBnr.Name = "txtBnr"
        Me.txtBnr.Size = New System.Drawing.Size(387, 139)
        Me.txtBnr.TabIndex = 11
        '
        'lblBnrLbl
        '
        Me.lblBnrLbl.AutoSize = True
        Me.lblBnrLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point)
        Me.lblBnrLbl.Location = New System.Drawing.Point(506, 10)
        Me.lblBnrLbl.Name = "lblBnrLbl"
        Me.lblBnrLbl.Size = New System.Drawing.Size(158, 23)
        Me.lblBnrLbl.TabIndex = 3
        Me.lblBnrLbl.Text = "Banner Label"
        '
        'lnkBnr
        '
        Me.lnkBnr.AutoSize = True
        Me.lnkBnr.LinkColor = System.Drawing.Color.Black
        Me.lnkBnr.Location = New System.Drawing.Point(529, 183)
        Me.lnkBnr.Name = "lnkBnr"
        Me.lnkBnr.Size = New System.Drawing.Size(129, 13)
        Me.lnkBnr.TabIndex = 10
        Me.lnkBnr.TabStop = True
        Me.lnkBnr.Text = "Default Banner Wording"
        Me.btmTlTp.SetToolTip(Me.lnkBnr, "This link shows you how the default banner looks")
        '
        'pctrPrvt_Lgo
        '
        Me.pctrPrvt_Lgo.Location = New System.Drawing.Point(580, 377)
        Me.pctrPrvt_Lgo.Name = "pctrPrvt_Lgo"
        Me.pctrPrvt_Lgo.Size = New System.Drawing.Size(104, 99)
        Me.pctrPrvt_Lgo.TabIndex = 14
        Me.pctrPrvt_Lgo.TabStop = False
        '
        'cmdRgstr
        '
        Me.cmdRgstr.Enabled = False
        Me.cmdRgstr.Location = New System.Drawing.Point(373, 531)
        Me.cmdRgstr.Name = "cmdRgstr"
        Me.cmdRgstr.Size = New System.Drawing.Size(186, 23)
        Me.cmdRgstr.TabIndex = 6
        Me.cmdRgstr.Text = "Activate my Key"
        Me.cmdRgstr.UseVisualStyleBackColor = True
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(90, 508)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.ShortcutsEnabled = False
        Me.txtKey.Size = New System.Drawing.Size(186, 20)
        Me.txtKey.TabIndex = 1
        '
        'lblKey
        '
        Me.lblKey.AutoSize = True
        Me.lblKey.Location = New System.Drawing.Point(44, 511)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(40, 13)
        Me.lblKey.TabIndex = 1
        Me.lblKey.Text = "Upgrade"
        '
        'txtSysID
        '
        Me.txtSysID.Enabled = False
        Me.txtSysID.Location = New System.Drawing.Point(373, 482)
        Me.txtSysID.Name = "txtSysID"
        Me.txtSysID.Size = New System.Drawing.Size(186, 20)
        Me.txtSysID.TabIndex = 3
        '
        'lblSysID
        '
        Me.lblSysID.AutoSize = True
        Me.lblSysID.Location = New System.Drawing.Point(306, 485)
        Me.lblSysID.Name = "lblSysID"
        Me.lblSysID.Size = New System.Drawing.Size(60, 13)
        Me.lblSysID.TabIndex = 0
        Me.lblSysID.Text = "Activated To"
        '
        'lblConfMtgID
        '
        Me.lblConfMtgID.AutoSize = True
        Me.lblConfMtgID.Location = New System.Drawing.Point(17, 485)
        Me.lblConfMtgID.Name = "lblConfMtgID"
        Me.lblConfMtgID.Size = New System.Drawing.Size(67, 13)
        Me.lblConfMtgID.TabIndex = 0
        Me.lblConfMtgID.Text = "Account ID"
        '
        'txtConfMtgID
        '
        Me.txtConfMtgID.Enabled = False
        Me.txtConfMtgID.Location = New System.Drawing.Point(90, 482)
        Me.txtConfMtgID.Name = "txtConfMtgID"
        Me.txtConfMtgID.Size = New System.Drawing.Size(186, 20)
        Me.txtConfMtgID.TabIndex = 2
        '
        'cmdGtKy
        '
        Me.cmdGtKy.Location = New System.Drawing.Point(373, 547)
        Me.cmdGtKy.Name = "cmdGtKy"
        Me.cmdGtKy.Size = New System.Drawing.Size(186, 23)
        Me.cmdGtKy.TabIndex = 7
        Me.cmdGtKy.Text = "Obtain an Upgrade Key"
        Me.cmdGtKy.UseVisualStyleBackColor = True
        '
        'chkSndBlnk
        '
        Me.chkSndBlnk.AutoSize = True
        Me.chkSndBlnk.Location = New System.Drawing.Point(967, 36)
        Me.chkSndBlnk.Name = "chkSndBlnk"
        Me.chkSndBlnk.Size = New System.Drawing.Size(88, 17)
        Me.chkSndBlnk.TabIndex = 7
        Me.chkSndBlnk.Text = "Send Blank"
        Me.btmTlTp.SetToolTip(Me.chkSndBlnk, "Sends blank values the STALOR attributes")
        Me.chkSndBlnk.UseVisualStyleBackColor = True
        '
        'chkAllwOvrrd
        '
        Me.chkAllwOvrrd.AutoSize = True
        Me.chkAllwOvrrd.Location = New System.Drawing.Point(967, 59)
        Me.chkAllwOvrrd.Name = "chkAllwOvrrd"
        Me.chkAllwOvrrd.Size = New System.Drawing.Size(94, 17)
        Me.chkAllwOvrrd.TabIndex = 8
        Me.chkAllwOvrrd.Text = "Allow Override"
        Me.btmTlTp.SetToolTip(Me.chkAllwOvrrd, "Allows fields to be cleared on the dispatch screen")
        Me.chkAllwOvrrd.UseVisualStyleBackColor = True
        '
        'lnkWbst
        '
        Me.lnkWbst.AutoSize = True
        Me.lnkWbst.LinkColor = System.Drawing.Color.Black
        Me.lnkWbst.Location = New System.Drawing.Point(373, 555)
        Me.lnkWbst.Name = "lnkWbst"
        Me.lnkWbst.Size = New System.Drawing.Size(83, 13)
        Me.lnkWbst.TabIndex = 25
        Me.lnkWbst.TabStop = True
        Me.lnkWbst.Text = "Registration Help"
        Me.btmTlTp.SetToolTip(Me.lnkWbst, "When issues come up, the web site contains a wealth of information")
        '
        'chkRgstrDAA
        '
        Me.chkRgstrDAA.AutoSize = True
        Me.chkRgstrDAA.Location = New System.Drawing.Point(36, 536)
        Me.chkRgstrDAA.Name = "chkRgstrDAA"
        Me.chkRgstrDAA.Size = New System.Drawing.Size(144, 17)
        Me.chkRgstrDAA.TabIndex = 9
        Me.chkRgstrDAA.Text = "Don't activate add-in(s)"
        Me.btmTlTp.SetToolTip(Me.chkRgstrDAA, "Displays the activation information button until registration is completed")
        Me.chkRgstrDAA.UseVisualStyleBackColor = True
        '
        'pctrLgo
        '
        Me.pctrLgo.Location = New System.Drawing.Point(562, 67)
        Me.pctrLgo.Name = "pctrLgo"
        Me.pctrLgo.Size = New System.Drawing.Size(104, 99)
        Me.pctrLgo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctrLgo.TabIndex = 10
        Me.pctrLgo.TabStop = False
        '
        'lblDlLgo
        '
        Me.lblDlLgo.AutoSize = True
        Me.lblDlLgo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point)
        Me.lblDlLgo.Location = New System.Drawing.Point(179, 566)
        Me.lblDlLgo.Name = "lblDlLgo"
        Me.lblDlLgo.Size = New System.Drawing.Size(95, 23)
        Me.lblDlLgo.TabIndex = 24
        Me.lblDlLgo.Text = "Your Logo"
        '
        'lnkDlLgo
        '
        Me.lnkDlLgo.AutoSize = True
        Me.lnkDlLgo.LinkColor = System.Drawing.Color.Black
        Me.lnkDlLgo.Location = New System.Drawing.Point(174, 595)
        Me.lnkDlLgo.Name = "lnkDlLgo"
        Me.lnkDlLgo.Size = New System.Drawing.Size(117, 13)
        Me.lnkDlLgo.TabIndex = 19
        Me.lnkDlLgo.TabStop = True
        Me.lnkDlLgo.Text = "Download RENRAVEL Logo File"
        Me.btmTlTp.SetToolTip(Me.lnkDlLgo, "A copy of the logo loaded on this system will be put on your desktop. ")
        '
        'lnkCstmLgo
        '
        Me.lnkCstmLgo.AutoSize = True
        Me.lnkCstmLgo.LinkColor = System.Drawing.Color.Black
        Me.lnkCstmLgo.Location = New System.Drawing.Point(181, 635)
        Me.lnkCstmLgo.Name = "lnkCstmLgo"
        Me.lnkCstmLgo.Size = New System.Drawing.Size(101, 13)
        Me.lnkCstmLgo.TabIndex = 21
        Me.lnkCstmLgo.TabStop = True
        Me.lnkCstmLgo.Text = "Want your own logo?"
        Me.btmTlTp.SetToolTip(Me.lnkCstmLgo, "You can replace the default logo with your own. ")
        '
        'cmdCstmLgo
        '
        Me.cmdCstmLgo.Location = New System.Drawing.Point(175, 611)
        Me.cmdCstmLgo.Name = "cmdCstmLgo"
        Me.cmdCstmLgo.Size = New System.Drawing.Size(109, 21)
        Me.cmdCstmLgo.TabIndex = 20
        Me.cmdCstmLgo.Text = "Load New Logo File"
        Me.btmTlTp.SetToolTip(Me.cmdCstmLgo, "You can replace the default logo with your own. ")
        Me.cmdCstmLgo.UseVisualStyleBackColor = True
        '
        'timTblnMsg
        '
        '
        'lblStalAdd1
        '
        Me.lblStalAdd1.AutoSize = True
        Me.lblStalAdd1.Location = New System.Drawing.Point(370, 436)
        Me.lblStalAdd1.Name = "lblStalAdd1"
        Me.lblStalAdd1.Size = New System.Drawing.Size(0, 13)
        Me.lblStalAdd1.TabIndex = 25
        '
        'lblStalAdd2
        '
        Me.lblStalAdd2.AutoSize = True
        Me.lblStalAdd2.Location = New System.Drawing.Point(437, 454)
        Me.lblStalAdd2.Name = "lblStalAdd2"
        Me.lblStalAdd2.Size = New System.Drawing.Size(0, 13)
        Me.lblStalAdd2.TabIndex = 26
        '
        'cmdHlp
        '
        Me.cmdHlp.Location = New System.Drawing.Point(373, 576)
        Me.cmdHlp.Name = "cmdHlp"
        Me.cmdHlp.Size = New System.Drawing.Size(186, 23)
        Me.cmdHlp.TabIndex = 28
        Me.cmdHlp.Text = "Help Guide"
        Me.cmdHlp.UseVisualStyleBackColor = True
        '
        'lblErrMsg
        '
        Me.lblErrMsg.AutoSize = True
        Me.lblErrMsg.Location = New System.Drawing.Point(11, 620)
        Me.lblErrMsg.Name = "lblErrMsg"
        Me.lblErrMsg.Size = New System.Drawing.Size(121, 13)
        Me.lblErrMsg.TabIndex = 29
        Me.lblErrMsg.Text = "Message will be displayed"
        '
        'fbdLgo
        '
        Me.fbdLgo.FileName = "fbdLgo"
        '
        'chkDsgnt
        '
        Me.chkDsgnt.AutoSize = True
        Me.chkDsgnt.Location = New System.Drawing.Point(967, 82)
        Me.chkDsgnt.Name = "chkDsgnt"
        Me.chkDsgnt.Size = New System.Drawing.Size(76, 17)
        Me.chkDsgnt.TabIndex = 30
        Me.chkDsgnt.Text = "Designate"
        Me.chkDsgnt.UseVisualStyleBackColor = True
        '
        'frmStUp
        '
        Me.AcceptButton = Me.cmdSv
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.Dialog
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1105, 641)
        Me.Controls.Add(Me.chkDsgnt)
        Me.Controls.Add(Me.lblErrMsg)
        Me.Controls.Add(Me.cmdHlp)
        Me.Controls.Add(Me.lblStalAdd2)
        Me.Controls.Add(Me.lblStalAdd1)
        Me.Controls.Add(Me.chkAllwOvrrd)
        Me.Controls.Add(Me.chkSndBlnk)
        Me.Controls.Add(Me.txtConfMtgID)
        Me.Controls.Add(Me.lblConfMtgID)
        Me.Controls.Add(Me.lblSysID)
        Me.Controls.Add(Me.txtSysID)
        Me.Controls.Add(Me.lblKey)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.cmdRgstr)
        Me.Controls.Add(Me.pctrPrvt_Lgo)
        Me.Controls.Add(Me.cmdCnsl)
        Me.Controls.Add(Me.cmdSv)
        Me.Controls.Add(Me.lblPrvt_Lbl)
        Me.Controls.Add(Me.lblDlLgo)
        Me.Controls.Add(Me.txtStalSrvr)
        Me.Controls.Add(Me.lblStalSrvr)
        Me.Controls.Add(Me.lblBnr)
        Me.Controls.Add(Me.lblBnrLbl)
        Me.Controls.Add(Me.lnkBnr)
        Me.Controls.Add(Me.cmdGtKy)
        Me.Controls.Add(Me.lnkWbst)
        Me.Controls.Add(Me.lnkCstmLgo)
        Me.Controls.Add(Me.lnkDlLgo)
        Me.Controls.Add(Me.chkRgstrDAA)
        Me.Controls.Add(Me.lnkPrvt_Lbl)
        Me.Controls.Add(Me.pctrLgo)
        Me.Controls.Add(Me.grpRmd)
        Me.Controls.Add(Me.cmdCstmLgo)
        Me.Controls.Add(Me.txtBnr)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStUp"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.SizeToSnapLine = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add-In Installation Set-up Form"
        Me.grpRmd.ResumeLayout(False)
        Me.grpRmd.PerformLayout()
        CType(Me.pctrPrvt_Lgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctrLgo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtStalSrvr As System.Windows.Forms.TextBox
    Friend WithEvents lblStalSrvr As System.Windows.Forms.Label
    Friend WithEvents lblBnr As System.Windows.Forms.Label
    Friend WithEvents txtBnr As System.Windows.Forms.TextBox
    Friend WithEvents lblBnrLbl As System.Windows.Forms.Label
    Friend WithEvents lnkBnr As System.Windows.Forms.LinkLabel
    Friend WithEvents grpRmd As System.Windows.Forms.GroupBox
    Friend WithEvents lblRmdTxt As System.Windows.Forms.Label
    Friend WithEvents rdoCnsMsg As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRmd As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCnsMsgP As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRmdP As System.Windows.Forms.RadioButton
    Friend WithEvents pnlCnsMsg As System.Windows.Forms.Panel
    Friend WithEvents lblPrvt_Lbl As System.Windows.Forms.Label
    Friend WithEvents lnkPrvt_Lbl As System.Windows.Forms.LinkLabel
    Friend WithEvents pctrPrvt_Lgo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCnsl As System.Windows.Forms.Button
    Friend WithEvents cmdSv As System.Windows.Forms.Button
    Friend WithEvents cmdRgstr As System.Windows.Forms.Button
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents txtSysID As System.Windows.Forms.TextBox
    Friend WithEvents lblSysID As System.Windows.Forms.Label
    Friend WithEvents lblConfMtgID As System.Windows.Forms.Label
    Friend WithEvents txtConfMtgID As System.Windows.Forms.TextBox
    Friend WithEvents cmdGtKy As System.Windows.Forms.Button
    Friend WithEvents chkSndBlnk As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllwOvrrd As System.Windows.Forms.CheckBox
    Friend WithEvents lnkWbst As System.Windows.Forms.LinkLabel
    Friend WithEvents chkRgstrDAA As System.Windows.Forms.CheckBox
    Friend WithEvents pctrLgo As System.Windows.Forms.PictureBox
    Friend WithEvents lblDlLgo As System.Windows.Forms.Label
    Friend WithEvents lnkDlLgo As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCstmLgo As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdCstmLgo As System.Windows.Forms.Button
    Friend WithEvents btmTlTp As System.Windows.Forms.ToolTip
    Friend WithEvents timTblnMsg As System.Windows.Forms.Timer
    Friend WithEvents lblStalAdd1 As System.Windows.Forms.Label
    Friend WithEvents lblStalAdd2 As System.Windows.Forms.Label
    Friend WithEvents cmdHlp As System.Windows.Forms.Button
    Friend WithEvents lblErrMsg As System.Windows.Forms.Label
    Friend WithEvents fbdLgo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkDsgnt As System.Windows.Forms.CheckBox
End Class
