<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolsOptionsPP
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pctrLogo = New System.Windows.Forms.PictureBox()
        Me.lblRENRAVELBrnd = New System.Windows.Forms.Label()
        Me.LblMS = New System.Windows.Forms.Label()
        Me.lblTtl = New System.Windows.Forms.Label()
        Me.lblVrsn = New System.Windows.Forms.Label()
        Me.lblCpyRght = New System.Windows.Forms.Label()
        Me.lblRghtsRsvrd = New System.Windows.Forms.Label()
        Me.PctrAltLogo = New System.Windows.Forms.PictureBox()
        Me.lblPrdctLcnsd = New System.Windows.Forms.Label()
        Me.lblCspNm = New System.Windows.Forms.Label()
        Me.cmdPrfrncs = New System.Windows.Forms.Button()
        Me.LabelShape1 = New System.Windows.Forms.Label()
        Me.LabelShape2 = New System.Windows.Forms.Label()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.LblLng = New System.Windows.Forms.Label()
        CType(Me.pctrLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctrAltLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pctrLogo
        '
        Me.pctrLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pctrLogo.Location = New System.Drawing.Point(3, 10)
        Me.pctrLogo.Name = "pctrLogo"
        Me.pctrLogo.Size = New System.Drawing.Size(78, 52)
        Me.pctrLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctrLogo.TabIndex = 2
        Me.pctrLogo.TabStop = False
        '
        'lblRENRAVELBrnd
        '
        Me.lblRENRAVELBrnd.AutoSize = True
        Me.lblRENRAVELBrnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRENRAVELBrnd.Location = New System.Drawing.Point(95, 12)
        Me.lblRENRAVELBrnd.Name = "lblRENRAVELBrnd"
        Me.lblRENRAVELBrnd.Size = New System.Drawing.Size(212, 24)
        Me.lblRENRAVELBrnd.TabIndex = 4
        Me.lblRENRAVELBrnd.Text = "Collaboration Scheduler"
        '
        'LblMS
        '
        Me.LblMS.Location = New System.Drawing.Point(116, 38)
        Me.LblMS.Margin = New System.Windows.Forms.Padding(1)
        Me.LblMS.Name = "LblMS"
        Me.LblMS.Size = New System.Drawing.Size(166, 13)
        Me.LblMS.TabIndex = 5
        Me.LblMS.Text = "for Microsoft® Outlook®"
        '
        'lblTtl
        '
        Me.lblTtl.AutoSize = True
        Me.lblTtl.BackColor = System.Drawing.Color.Transparent
        Me.lblTtl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTtl.Location = New System.Drawing.Point(3, 72)
        Me.lblTtl.Name = "lblTtl"
        Me.lblTtl.Size = New System.Drawing.Size(208, 13)
        Me.lblTtl.TabIndex = 9
        Me.lblTtl.Text = "RENRAVEL Technologies Collaboration Scheduler"
        '
        'lblVrsn
        '
        Me.lblVrsn.AutoSize = True
        Me.lblVrsn.BackColor = System.Drawing.Color.Transparent
        Me.lblVrsn.Location = New System.Drawing.Point(3, 86)
        Me.lblVrsn.Name = "lblVrsn"
        Me.lblVrsn.Size = New System.Drawing.Size(48, 13)
        Me.lblVrsn.TabIndex = 10
        Me.lblVrsn.Text = "Version: "
        '
        'lblCpyRght
        '
        Me.lblCpyRght.AutoSize = True
        Me.lblCpyRght.BackColor = System.Drawing.Color.Transparent
        Me.lblCpyRght.Location = New System.Drawing.Point(3, 101)
        Me.lblCpyRght.Name = "lblCpyRght"
        Me.lblCpyRght.Size = New System.Drawing.Size(58, 13)
        Me.lblCpyRght.TabIndex = 11
        Me.lblCpyRght.Text = "lblCpyRght"
        '
        'lblRghtsRsvrd
        '
        Me.lblRghtsRsvrd.AutoSize = True
        Me.lblRghtsRsvrd.BackColor = System.Drawing.Color.Transparent
        Me.lblRghtsRsvrd.Location = New System.Drawing.Point(3, 116)
        Me.lblRghtsRsvrd.Name = "lblRghtsRsvrd"
        Me.lblRghtsRsvrd.Size = New System.Drawing.Size(93, 13)
        Me.lblRghtsRsvrd.TabIndex = 12
        Me.lblRghtsRsvrd.Text = "All rights reserved."
        '
        'PctrAltLogo
        '
        Me.PctrAltLogo.Location = New System.Drawing.Point(3, 148)
        Me.PctrAltLogo.Name = "PctrAltLogo"
        Me.PctrAltLogo.Size = New System.Drawing.Size(120, 53)
        Me.PctrAltLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PctrAltLogo.TabIndex = 14
        Me.PctrAltLogo.TabStop = False
        '
        'lblPrdctLcnsd
        '
        Me.lblPrdctLcnsd.AutoSize = True
        Me.lblPrdctLcnsd.BackColor = System.Drawing.Color.Transparent
        Me.lblPrdctLcnsd.Location = New System.Drawing.Point(130, 154)
        Me.lblPrdctLcnsd.Name = "lblPrdctLcnsd"
        Me.lblPrdctLcnsd.Size = New System.Drawing.Size(123, 13)
        Me.lblPrdctLcnsd.TabIndex = 15
        Me.lblPrdctLcnsd.Text = "This product licensed to:"
        '
        'lblCspNm
        '
        Me.lblCspNm.AutoSize = True
        Me.lblCspNm.BackColor = System.Drawing.Color.Transparent
        Me.lblCspNm.Location = New System.Drawing.Point(130, 170)
        Me.lblCspNm.Name = "lblCspNm"
        Me.lblCspNm.Size = New System.Drawing.Size(51, 13)
        Me.lblCspNm.TabIndex = 16
        Me.lblCspNm.Text = "lblCspNm"
        '
        'cmdPrfrncs
        '
        Me.cmdPrfrncs.Location = New System.Drawing.Point(335, 248)
        Me.cmdPrfrncs.Name = "cmdPrfrncs"
        Me.cmdPrfrncs.Size = New System.Drawing.Size(75, 23)
        Me.cmdPrfrncs.TabIndex = 17
        Me.cmdPrfrncs.Text = "Customize"
        Me.cmdPrfrncs.UseVisualStyleBackColor = True
        '
        'LabelShape1
        '
        Me.LabelShape1.BackColor = System.Drawing.Color.Black
        Me.LabelShape1.Location = New System.Drawing.Point(1, 138)
        Me.LabelShape1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelShape1.Name = "LabelShape1"
        Me.LabelShape1.Size = New System.Drawing.Size(422, 1)
        Me.LabelShape1.TabIndex = 18
        '
        'LabelShape2
        '
        Me.LabelShape2.BackColor = System.Drawing.Color.Black
        Me.LabelShape2.Location = New System.Drawing.Point(1, 228)
        Me.LabelShape2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelShape2.Name = "LabelShape2"
        Me.LabelShape2.Size = New System.Drawing.Size(422, 1)
        Me.LabelShape2.TabIndex = 19
        Me.LabelShape2.Text = "Label1"
        '
        'cmbLanguage
        '
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Location = New System.Drawing.Point(191, 250)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(121, 21)
        Me.cmbLanguage.TabIndex = 20
        '
        'LblLng
        '
        Me.LblLng.Location = New System.Drawing.Point(16, 253)
        Me.LblLng.Name = "LblLng"
        Me.LblLng.Size = New System.Drawing.Size(169, 34)
        Me.LblLng.TabIndex = 21
        Me.LblLng.Text = "Select UI Language:"
        Me.LblLng.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolsOptionsPP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.LblLng)
        Me.Controls.Add(Me.cmbLanguage)
        Me.Controls.Add(Me.LabelShape2)
        Me.Controls.Add(Me.LabelShape1)
        Me.Controls.Add(Me.cmdPrfrncs)
        Me.Controls.Add(Me.lblCspNm)
        Me.Controls.Add(Me.lblPrdctLcnsd)
        Me.Controls.Add(Me.PctrAltLogo)
        Me.Controls.Add(Me.lblRghtsRsvrd)
        Me.Controls.Add(Me.lblCpyRght)
        Me.Controls.Add(Me.lblVrsn)
        Me.Controls.Add(Me.lblTtl)
        Me.Controls.Add(Me.LblMS)
        Me.Controls.Add(Me.lblRENRAVELBrnd)
        Me.Controls.Add(Me.pctrLogo)
        Me.Name = "ToolsOptionsPP"
        Me.Size = New System.Drawing.Size(426, 322)
        CType(Me.pctrLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctrAltLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pctrLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblRENRAVELBrnd As System.Windows.Forms.Label
    Friend WithEvents LblMS As System.Windows.Forms.Label
    Friend WithEvents lblTtl As System.Windows.Forms.Label
    Friend WithEvents lblVrsn As System.Windows.Forms.Label
    Friend WithEvents lblCpyRght As System.Windows.Forms.Label
    Friend WithEvents lblRghtsRsvrd As System.Windows.Forms.Label
    Friend WithEvents PctrAltLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblPrdctLcnsd As System.Windows.Forms.Label
    Friend WithEvents lblCspNm As System.Windows.Forms.Label
    Friend WithEvents cmdPrfrncs As System.Windows.Forms.Button
    Friend WithEvents LabelShape1 As System.Windows.Forms.Label
    Friend WithEvents LabelShape2 As System.Windows.Forms.Label
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents LblLng As System.Windows.Forms.Label

End Class
