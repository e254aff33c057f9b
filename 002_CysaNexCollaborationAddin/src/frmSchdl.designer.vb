<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSchdl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSchdl))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbRmdr = New System.Windows.Forms.ComboBox
        Me.ckSvDfltVlus = New System.Windows.Forms.CheckBox
        Me.ckAdTClndr = New System.Windows.Forms.CheckBox
        Me.ckRmdr = New System.Windows.Forms.CheckBox
        Me.txtLctn = New System.Windows.Forms.TextBox
        Me.dtpStrtDt = New System.Windows.Forms.DateTimePicker
        Me.dtpStrtTm = New System.Windows.Forms.DateTimePicker
        Me.dtpEndDt = New System.Windows.Forms.DateTimePicker
        Me.dtpEndTm = New System.Windows.Forms.DateTimePicker
        Me.cmdRmv = New System.Windows.Forms.Button
        Me.cmdCncl = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblSbjct = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Location:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Start Time&:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "En&d time:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbRmdr)
        Me.GroupBox1.Controls.Add(Me.ckSvDfltVlus)
        Me.GroupBox1.Controls.Add(Me.ckAdTClndr)
        Me.GroupBox1.Controls.Add(Me.ckRmdr)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 89)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(358, 70)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Meeting Options "
        '
        'cmbRmdr
        '
        Me.cmbRmdr.FormattingEnabled = True
        Me.cmbRmdr.Location = New System.Drawing.Point(76, 19)
        Me.cmbRmdr.Name = "cmbRmdr"
        Me.cmbRmdr.Size = New System.Drawing.Size(125, 21)
        Me.cmbRmdr.TabIndex = 1
        '
        'ckSvDfltVlus
        '
        Me.ckSvDfltVlus.AutoSize = True
        Me.ckSvDfltVlus.Location = New System.Drawing.Point(215, 23)
        Me.ckSvDfltVlus.Name = "ckSvDfltVlus"
        Me.ckSvDfltVlus.Size = New System.Drawing.Size(137, 17)
        Me.ckSvDfltVlus.TabIndex = 3
        Me.ckSvDfltVlus.Text = "Save as Default Values"
        Me.ckSvDfltVlus.UseVisualStyleBackColor = True
        '
        'ckAdTClndr
        '
        Me.ckAdTClndr.AutoSize = True
        Me.ckAdTClndr.Location = New System.Drawing.Point(6, 46)
        Me.ckAdTClndr.Name = "ckAdTClndr"
        Me.ckAdTClndr.Size = New System.Drawing.Size(176, 17)
        Me.ckAdTClndr.TabIndex = 2
        Me.ckAdTClndr.Text = "Add this meeting to my calendar"
        Me.ckAdTClndr.UseVisualStyleBackColor = True
        '
        'ckRmdr
        '
        Me.ckRmdr.AutoSize = True
        Me.ckRmdr.Location = New System.Drawing.Point(6, 19)
        Me.ckRmdr.Name = "ckRmdr"
        Me.ckRmdr.Size = New System.Drawing.Size(74, 17)
        Me.ckRmdr.TabIndex = 0
        Me.ckRmdr.Text = "&Reminder:"
        Me.ckRmdr.UseVisualStyleBackColor = True
        '
        'txtLctn
        '
        Me.txtLctn.Location = New System.Drawing.Point(76, 11)
        Me.txtLctn.Name = "txtLctn"
        Me.txtLctn.Size = New System.Drawing.Size(294, 20)
        Me.txtLctn.TabIndex = 1
        '
        'dtpStrtDt
        '
        Me.dtpStrtDt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStrtDt.Location = New System.Drawing.Point(76, 37)
        Me.dtpStrtDt.Name = "dtpStrtDt"
        Me.dtpStrtDt.Size = New System.Drawing.Size(137, 20)
        Me.dtpStrtDt.TabIndex = 3
        '
        'dtpStrtTm
        '
        Me.dtpStrtTm.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpStrtTm.Location = New System.Drawing.Point(219, 37)
        Me.dtpStrtTm.Name = "dtpStrtTm"
        Me.dtpStrtTm.ShowUpDown = True
        Me.dtpStrtTm.Size = New System.Drawing.Size(112, 20)
        Me.dtpStrtTm.TabIndex = 4
        '
        'dtpEndDt
        '
        Me.dtpEndDt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEndDt.Location = New System.Drawing.Point(76, 63)
        Me.dtpEndDt.Name = "dtpEndDt"
        Me.dtpEndDt.Size = New System.Drawing.Size(137, 20)
        Me.dtpEndDt.TabIndex = 6
        '
        'dtpEndTm
        '
        Me.dtpEndTm.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpEndTm.Location = New System.Drawing.Point(219, 63)
        Me.dtpEndTm.Name = "dtpEndTm"
        Me.dtpEndTm.ShowUpDown = True
        Me.dtpEndTm.Size = New System.Drawing.Size(112, 20)
        Me.dtpEndTm.TabIndex = 7
        '
        'cmdRmv
        '
        Me.cmdRmv.Location = New System.Drawing.Point(295, 165)
        Me.cmdRmv.Name = "cmdRmv"
        Me.cmdRmv.Size = New System.Drawing.Size(75, 23)
        Me.cmdRmv.TabIndex = 11
        Me.cmdRmv.Text = "Remove"
        Me.cmdRmv.UseVisualStyleBackColor = True
        '
        'cmdCncl
        '
        Me.cmdCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCncl.Location = New System.Drawing.Point(214, 165)
        Me.cmdCncl.Name = "cmdCncl"
        Me.cmdCncl.Size = New System.Drawing.Size(75, 23)
        Me.cmdCncl.TabIndex = 10
        Me.cmdCncl.Text = "Cancel"
        Me.cmdCncl.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(133, 165)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lblSbjct
        '
        Me.lblSbjct.AutoSize = True
        Me.lblSbjct.Location = New System.Drawing.Point(338, 65)
        Me.lblSbjct.Name = "lblSbjct"
        Me.lblSbjct.Size = New System.Drawing.Size(41, 13)
        Me.lblSbjct.TabIndex = 12
        Me.lblSbjct.Text = "lblSbjct"
        Me.lblSbjct.Visible = False
        '
        'frmSchdl
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCncl
        Me.ClientSize = New System.Drawing.Size(382, 200)
        Me.Controls.Add(Me.lblSbjct)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCncl)
        Me.Controls.Add(Me.cmdRmv)
        Me.Controls.Add(Me.dtpEndTm)
        Me.Controls.Add(Me.dtpEndDt)
        Me.Controls.Add(Me.dtpStrtTm)
        Me.Controls.Add(Me.dtpStrtDt)
        Me.Controls.Add(Me.txtLctn)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSchdl"
        Me.Text = "Conference Schedule"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ckSvDfltVlus As System.Windows.Forms.CheckBox
    Friend WithEvents ckAdTClndr As System.Windows.Forms.CheckBox
    Friend WithEvents ckRmdr As System.Windows.Forms.CheckBox
    Friend WithEvents txtLctn As System.Windows.Forms.TextBox
    Friend WithEvents dtpStrtDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbRmdr As System.Windows.Forms.ComboBox
    Friend WithEvents dtpStrtTm As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEndDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEndTm As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdRmv As System.Windows.Forms.Button
    Friend WithEvents cmdCncl As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblSbjct As System.Windows.Forms.Label

End Class
