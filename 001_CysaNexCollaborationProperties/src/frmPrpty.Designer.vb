<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrpty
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpAbt = New System.Windows.Forms.GroupBox()
        Me.lblIniVrsn = New System.Windows.Forms.Label()
        Me.lblCspNm = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pctAltLogo = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblVrsn = New System.Windows.Forms.Label()
        Me.pctLogo = New System.Windows.Forms.PictureBox()
        Me.grpSprtr = New System.Windows.Forms.GroupBox()
        Me.btnSprtr = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.frmLogo = New System.Windows.Forms.GroupBox()
        Me.btnChngLogo = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpBtns = New System.Windows.Forms.GroupBox()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btnGlblVlus = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpCB = New System.Windows.Forms.GroupBox()
        Me.cmdCB = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCncl = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.grpAbt.SuspendLayout()
        CType(Me.pctAltLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSprtr.SuspendLayout()
        Me.frmLogo.SuspendLayout()
        Me.grpBtns.SuspendLayout()
        Me.grpCB.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.grpAbt)
        Me.Panel1.Controls.Add(Me.grpSprtr)
        Me.Panel1.Controls.Add(Me.frmLogo)
        Me.Panel1.Controls.Add(Me.grpBtns)
        Me.Panel1.Controls.Add(Me.grpCB)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(515, 466)
        Me.Panel1.TabIndex = 0
        '
        'grpAbt
        '
        Me.grpAbt.Controls.Add(Me.lblIniVrsn)
        Me.grpAbt.Controls.Add(Me.lblCspNm)
        Me.grpAbt.Controls.Add(Me.Label7)
        Me.grpAbt.Controls.Add(Me.Label5)
        Me.grpAbt.Controls.Add(Me.pctAltLogo)
        Me.grpAbt.Controls.Add(Me.Label6)
        Me.grpAbt.Controls.Add(Me.lblVrsn)
        Me.grpAbt.Controls.Add(Me.pctLogo)
        Me.grpAbt.Location = New System.Drawing.Point(11, 284)
        Me.grpAbt.Name = "grpAbt"
        Me.grpAbt.Size = New System.Drawing.Size(493, 179)
        Me.grpAbt.TabIndex = 4
        Me.grpAbt.TabStop = False
        Me.grpAbt.Text = "About Collaboration Addin"
        '
        'lblIniVrsn
        '
        Me.lblIniVrsn.AutoSize = True
        Me.lblIniVrsn.Location = New System.Drawing.Point(132, 102)
        Me.lblIniVrsn.Name = "lblIniVrsn"
        Me.lblIniVrsn.Size = New System.Drawing.Size(62, 13)
        Me.lblIniVrsn.TabIndex = 7
        Me.lblIniVrsn.Text = "INI Version:"
        '
        'lblCspNm
        '
        Me.lblCspNm.AutoSize = True
        Me.lblCspNm.Location = New System.Drawing.Point(132, 89)
        Me.lblCspNm.Name = "lblCspNm"
        Me.lblCspNm.Size = New System.Drawing.Size(51, 13)
        Me.lblCspNm.TabIndex = 6
        Me.lblCspNm.Text = "lblCspNm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(132, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "This product licensed to:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(6, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(480, 1)
        Me.Label5.TabIndex = 4
        '
        'pctAltLogo
        '
        Me.pctAltLogo.Location = New System.Drawing.Point(6, 76)
        Me.pctAltLogo.Name = "pctAltLogo"
        Me.pctAltLogo.Size = New System.Drawing.Size(100, 50)
        Me.pctAltLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctAltLogo.TabIndex = 3
        Me.pctAltLogo.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(132, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(242, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Copyright (c) 2005 - 2013 Sample Software, Inc. "
        '
        'lblVrsn
        '
        Me.lblVrsn.AutoSize = True
        Me.lblVrsn.Location = New System.Drawing.Point(132, 22)
        Me.lblVrsn.Name = "lblVrsn"
        Me.lblVrsn.Size = New System.Drawing.Size(231, 13)
        Me.lblVrsn.TabIndex = 1
        Me.lblVrsn.Text = "Sample Software Collaboration Addin Version: "
        '
        'pctLogo
        '
        Me.pctLogo.Location = New System.Drawing.Point(6, 19)
        Me.pctLogo.Name = "pctLogo"
        Me.pctLogo.Size = New System.Drawing.Size(100, 50)
        Me.pctLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctLogo.TabIndex = 0
        Me.pctLogo.TabStop = False
        '
        'grpSprtr
        '
        Me.grpSprtr.Controls.Add(Me.btnSprtr)
        Me.grpSprtr.Controls.Add(Me.Label4)
        Me.grpSprtr.Location = New System.Drawing.Point(11, 217)
        Me.grpSprtr.Name = "grpSprtr"
        Me.grpSprtr.Size = New System.Drawing.Size(493, 61)
        Me.grpSprtr.TabIndex = 3
        Me.grpSprtr.TabStop = False
        Me.grpSprtr.Text = "Miscellaneous"
        '
        'btnSprtr
        '
        Me.btnSprtr.Location = New System.Drawing.Point(6, 32)
        Me.btnSprtr.Name = "btnSprtr"
        Me.btnSprtr.Size = New System.Drawing.Size(75, 23)
        Me.btnSprtr.TabIndex = 1
        Me.btnSprtr.Text = "Next"
        Me.btnSprtr.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(231, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Customize the Separator Text and Options Tab."
        '
        'frmLogo
        '
        Me.frmLogo.Controls.Add(Me.btnChngLogo)
        Me.frmLogo.Controls.Add(Me.Label3)
        Me.frmLogo.Location = New System.Drawing.Point(11, 150)
        Me.frmLogo.Name = "frmLogo"
        Me.frmLogo.Size = New System.Drawing.Size(493, 61)
        Me.frmLogo.TabIndex = 2
        Me.frmLogo.TabStop = False
        Me.frmLogo.Text = "Logo"
        '
        'btnChngLogo
        '
        Me.btnChngLogo.Location = New System.Drawing.Point(6, 32)
        Me.btnChngLogo.Name = "btnChngLogo"
        Me.btnChngLogo.Size = New System.Drawing.Size(75, 23)
        Me.btnChngLogo.TabIndex = 1
        Me.btnChngLogo.Text = "Next"
        Me.btnChngLogo.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(217, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Change the Logo, Hyperlink, and Logo Text."
        '
        'grpBtns
        '
        Me.grpBtns.Controls.Add(Me.btn4)
        Me.grpBtns.Controls.Add(Me.btn3)
        Me.grpBtns.Controls.Add(Me.btn2)
        Me.grpBtns.Controls.Add(Me.btn1)
        Me.grpBtns.Controls.Add(Me.btn0)
        Me.grpBtns.Controls.Add(Me.btnGlblVlus)
        Me.grpBtns.Controls.Add(Me.Label2)
        Me.grpBtns.Location = New System.Drawing.Point(11, 82)
        Me.grpBtns.Name = "grpBtns"
        Me.grpBtns.Size = New System.Drawing.Size(493, 62)
        Me.grpBtns.TabIndex = 1
        Me.grpBtns.TabStop = False
        Me.grpBtns.Text = "Collaboration Buttons"
        '
        'btn4
        '
        Me.btn4.Location = New System.Drawing.Point(411, 32)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(75, 23)
        Me.btn4.TabIndex = 6
        Me.btn4.Tag = "4"
        Me.btn4.Text = "Button 4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Location = New System.Drawing.Point(330, 32)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(75, 23)
        Me.btn3.TabIndex = 5
        Me.btn3.Tag = "3"
        Me.btn3.Text = "Button 3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Location = New System.Drawing.Point(249, 32)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(75, 23)
        Me.btn2.TabIndex = 4
        Me.btn2.Tag = "2"
        Me.btn2.Text = "Button 2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Location = New System.Drawing.Point(168, 32)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(75, 23)
        Me.btn1.TabIndex = 3
        Me.btn1.Tag = "1"
        Me.btn1.Text = "Button 1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.btn0.Location = New System.Drawing.Point(87, 32)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(75, 23)
        Me.btn0.TabIndex = 2
        Me.btn0.Tag = "0"
        Me.btn0.Text = "Button 0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btnGlblVlus
        '
        Me.btnGlblVlus.Location = New System.Drawing.Point(6, 32)
        Me.btnGlblVlus.Name = "btnGlblVlus"
        Me.btnGlblVlus.Size = New System.Drawing.Size(75, 23)
        Me.btnGlblVlus.TabIndex = 1
        Me.btnGlblVlus.Text = "Global"
        Me.btnGlblVlus.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Customize the Collaboration Buttons"
        '
        'grpCB
        '
        Me.grpCB.Controls.Add(Me.cmdCB)
        Me.grpCB.Controls.Add(Me.Label1)
        Me.grpCB.Location = New System.Drawing.Point(11, 11)
        Me.grpCB.Name = "grpCB"
        Me.grpCB.Size = New System.Drawing.Size(493, 65)
        Me.grpCB.TabIndex = 0
        Me.grpCB.TabStop = False
        Me.grpCB.Text = "Ribbon / Command Bar"
        '
        'cmdCB
        '
        Me.cmdCB.Location = New System.Drawing.Point(6, 37)
        Me.cmdCB.Name = "cmdCB"
        Me.cmdCB.Size = New System.Drawing.Size(75, 23)
        Me.cmdCB.TabIndex = 1
        Me.cmdCB.Text = "Next"
        Me.cmdCB.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(261, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Change the Ribbon / Command Bar style and location"
        '
        'cmdCncl
        '
        Me.cmdCncl.Location = New System.Drawing.Point(431, 470)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.Size = New System.Drawing.Size(75, 23)
        Me.cmdCncl.TabIndex = 1
        Me.cmdCncl.Text = "Cancel"
        Me.cmdCncl.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(350, 470)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmPrpty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 505)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCncl)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmPrpty"
        Me.Text = "Customize"
        Me.Panel1.ResumeLayout(False)
        Me.grpAbt.ResumeLayout(False)
        Me.grpAbt.PerformLayout()
        CType(Me.pctAltLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSprtr.ResumeLayout(False)
        Me.grpSprtr.PerformLayout()
        Me.frmLogo.ResumeLayout(False)
        Me.frmLogo.PerformLayout()
        Me.grpBtns.ResumeLayout(False)
        Me.grpBtns.PerformLayout()
        Me.grpCB.ResumeLayout(False)
        Me.grpCB.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grpSprtr As System.Windows.Forms.GroupBox
    Friend WithEvents frmLogo As System.Windows.Forms.GroupBox
    Friend WithEvents grpBtns As System.Windows.Forms.GroupBox
    Friend WithEvents btnGlblVlus As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpCB As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCB As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdCncl As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btnChngLogo As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpAbt As System.Windows.Forms.GroupBox
    Friend WithEvents lblIniVrsn As System.Windows.Forms.Label
    Friend WithEvents lblCspNm As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pctAltLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblVrsn As System.Windows.Forms.Label
    Friend WithEvents pctLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnSprtr As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
