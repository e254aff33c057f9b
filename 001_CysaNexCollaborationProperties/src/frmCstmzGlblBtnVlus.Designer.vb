<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCstmzGlblBtnVlus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCstmzGlblBtnVlus))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpTxtPstn = New System.Windows.Forms.GroupBox()
        Me.rdoInsrtEOB = New System.Windows.Forms.RadioButton()
        Me.rdoInsrtAbvSgntr = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkShowProfileButton = New System.Windows.Forms.CheckBox()
        Me.txtOptnLbl = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.radStandard = New System.Windows.Forms.RadioButton()
        Me.radUserChoice = New System.Windows.Forms.RadioButton()
        Me.radProfile = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.frmEdt = New System.Windows.Forms.GroupBox()
        Me.chkEdtAcs = New System.Windows.Forms.CheckBox()
        Me._lblGnrc_6 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.grpTxtPstn.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.frmEdt.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(317, 322)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(236, 322)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 19
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.grpTxtPstn)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.frmEdt)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(404, 316)
        Me.Panel1.TabIndex = 66
        '
        'grpTxtPstn
        '
        Me.grpTxtPstn.BackColor = System.Drawing.Color.Transparent
        Me.grpTxtPstn.Controls.Add(Me.rdoInsrtEOB)
        Me.grpTxtPstn.Controls.Add(Me.rdoInsrtAbvSgntr)
        Me.grpTxtPstn.Location = New System.Drawing.Point(11, 237)
        Me.grpTxtPstn.Name = "grpTxtPstn"
        Me.grpTxtPstn.Size = New System.Drawing.Size(385, 76)
        Me.grpTxtPstn.TabIndex = 68
        Me.grpTxtPstn.TabStop = False
        Me.grpTxtPstn.Text = "Text Position"
        '
        'rdoInsrtEOB
        '
        Me.rdoInsrtEOB.AutoSize = True
        Me.rdoInsrtEOB.Location = New System.Drawing.Point(6, 42)
        Me.rdoInsrtEOB.Name = "rdoInsrtEOB"
        Me.rdoInsrtEOB.Size = New System.Drawing.Size(184, 17)
        Me.rdoInsrtEOB.TabIndex = 1
        Me.rdoInsrtEOB.TabStop = True
        Me.rdoInsrtEOB.Text = "Insert Text at the End of the Body"
        Me.rdoInsrtEOB.UseVisualStyleBackColor = True
        '
        'rdoInsrtAbvSgntr
        '
        Me.rdoInsrtAbvSgntr.AutoSize = True
        Me.rdoInsrtAbvSgntr.Location = New System.Drawing.Point(6, 19)
        Me.rdoInsrtAbvSgntr.Name = "rdoInsrtAbvSgntr"
        Me.rdoInsrtAbvSgntr.Size = New System.Drawing.Size(175, 17)
        Me.rdoInsrtAbvSgntr.TabIndex = 0
        Me.rdoInsrtAbvSgntr.TabStop = True
        Me.rdoInsrtAbvSgntr.Text = "Insert Text Above the Signature"
        Me.rdoInsrtAbvSgntr.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkShowProfileButton)
        Me.GroupBox1.Controls.Add(Me.txtOptnLbl)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.radStandard)
        Me.GroupBox1.Controls.Add(Me.radUserChoice)
        Me.GroupBox1.Controls.Add(Me.radProfile)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 74)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(385, 157)
        Me.GroupBox1.TabIndex = 67
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Profile Button"
        '
        'chkShowProfileButton
        '
        Me.chkShowProfileButton.Enabled = False
        Me.chkShowProfileButton.Location = New System.Drawing.Point(162, 83)
        Me.chkShowProfileButton.Name = "chkShowProfileButton"
        Me.chkShowProfileButton.Size = New System.Drawing.Size(156, 38)
        Me.chkShowProfileButton.TabIndex = 7
        Me.chkShowProfileButton.Text = "Check to set initial value to show the Profile Button"
        Me.chkShowProfileButton.UseVisualStyleBackColor = True
        '
        'txtOptnLbl
        '
        Me.txtOptnLbl.Location = New System.Drawing.Point(142, 127)
        Me.txtOptnLbl.Name = "txtOptnLbl"
        Me.txtOptnLbl.Size = New System.Drawing.Size(237, 20)
        Me.txtOptnLbl.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 130)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(131, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "User Choice Option Label:"
        '
        'radStandard
        '
        Me.radStandard.AutoSize = True
        Me.radStandard.Location = New System.Drawing.Point(138, 14)
        Me.radStandard.Name = "radStandard"
        Me.radStandard.Size = New System.Drawing.Size(171, 17)
        Me.radStandard.TabIndex = 4
        Me.radStandard.TabStop = True
        Me.radStandard.Text = "Never show the Profile Buttons"
        Me.radStandard.UseVisualStyleBackColor = True
        '
        'radUserChoice
        '
        Me.radUserChoice.AutoSize = True
        Me.radUserChoice.Location = New System.Drawing.Point(138, 60)
        Me.radUserChoice.Name = "radUserChoice"
        Me.radUserChoice.Size = New System.Drawing.Size(155, 17)
        Me.radUserChoice.TabIndex = 3
        Me.radUserChoice.TabStop = True
        Me.radUserChoice.Text = "User Choice on Setup Form"
        Me.radUserChoice.UseVisualStyleBackColor = True
        '
        'radProfile
        '
        Me.radProfile.AutoSize = True
        Me.radProfile.Location = New System.Drawing.Point(138, 37)
        Me.radProfile.Name = "radProfile"
        Me.radProfile.Size = New System.Drawing.Size(170, 17)
        Me.radProfile.TabIndex = 2
        Me.radProfile.TabStop = True
        Me.radProfile.Text = "Always show the Profile Button"
        Me.radProfile.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(126, 53)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Choose how to display the Profile Button"
        '
        'frmEdt
        '
        Me.frmEdt.BackColor = System.Drawing.Color.Transparent
        Me.frmEdt.Controls.Add(Me.chkEdtAcs)
        Me.frmEdt.Controls.Add(Me._lblGnrc_6)
        Me.frmEdt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmEdt.Location = New System.Drawing.Point(11, 8)
        Me.frmEdt.Name = "frmEdt"
        Me.frmEdt.Padding = New System.Windows.Forms.Padding(0)
        Me.frmEdt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmEdt.Size = New System.Drawing.Size(385, 60)
        Me.frmEdt.TabIndex = 66
        Me.frmEdt.TabStop = False
        Me.frmEdt.Text = "User Edit"
        '
        'chkEdtAcs
        '
        Me.chkEdtAcs.AutoSize = True
        Me.chkEdtAcs.BackColor = System.Drawing.Color.Transparent
        Me.chkEdtAcs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEdtAcs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEdtAcs.Location = New System.Drawing.Point(6, 38)
        Me.chkEdtAcs.Name = "chkEdtAcs"
        Me.chkEdtAcs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEdtAcs.Size = New System.Drawing.Size(211, 17)
        Me.chkEdtAcs.TabIndex = 6
        Me.chkEdtAcs.Text = "Check to let users edit button text fields"
        Me.chkEdtAcs.UseVisualStyleBackColor = False
        '
        '_lblGnrc_6
        '
        Me._lblGnrc_6.AutoSize = True
        Me._lblGnrc_6.BackColor = System.Drawing.Color.Transparent
        Me._lblGnrc_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGnrc_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGnrc_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblGnrc_6.Location = New System.Drawing.Point(3, 19)
        Me._lblGnrc_6.Name = "_lblGnrc_6"
        Me._lblGnrc_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGnrc_6.Size = New System.Drawing.Size(231, 13)
        Me._lblGnrc_6.TabIndex = 65
        Me._lblGnrc_6.Text = "NOTE: This entry applies to all buttons."
        '
        'frmCstmzGlblBtnVlus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 357)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCstmzGlblBtnVlus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Global Button Settings"
        Me.Panel1.ResumeLayout(False)
        Me.grpTxtPstn.ResumeLayout(False)
        Me.grpTxtPstn.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.frmEdt.ResumeLayout(False)
        Me.frmEdt.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grpTxtPstn As System.Windows.Forms.GroupBox
    Friend WithEvents rdoInsrtEOB As System.Windows.Forms.RadioButton
    Friend WithEvents rdoInsrtAbvSgntr As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOptnLbl As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents radStandard As System.Windows.Forms.RadioButton
    Friend WithEvents radUserChoice As System.Windows.Forms.RadioButton
    Friend WithEvents radProfile As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents frmEdt As System.Windows.Forms.GroupBox
    Public WithEvents chkEdtAcs As System.Windows.Forms.CheckBox
    Public WithEvents _lblGnrc_6 As System.Windows.Forms.Label
    Friend WithEvents chkShowProfileButton As System.Windows.Forms.CheckBox
End Class
