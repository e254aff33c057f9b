<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWD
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
        Me.frmOT = New System.Windows.Forms.Panel()
        Me.txtOneTmPrtcpntCd = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.frmPrmnt = New System.Windows.Forms.Panel()
        Me.txtPrmntPrtcpntCd = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.optOneTmPrtcpntCd = New System.Windows.Forms.RadioButton()
        Me.optPrmntPrtcpntCd = New System.Windows.Forms.RadioButton()
        Me.btnRmv = New System.Windows.Forms.Button()
        Me.btnCncl = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.frmOT.SuspendLayout()
        Me.frmPrmnt.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.frmOT)
        Me.Panel1.Controls.Add(Me.frmPrmnt)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.optOneTmPrtcpntCd)
        Me.Panel1.Controls.Add(Me.optPrmntPrtcpntCd)
        Me.Panel1.Location = New System.Drawing.Point(2, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(343, 168)
        Me.Panel1.TabIndex = 0
        '
        'frmOT
        '
        Me.frmOT.Controls.Add(Me.txtOneTmPrtcpntCd)
        Me.frmOT.Controls.Add(Me.Label2)
        Me.frmOT.Location = New System.Drawing.Point(16, 99)
        Me.frmOT.Name = "frmOT"
        Me.frmOT.Size = New System.Drawing.Size(320, 36)
        Me.frmOT.TabIndex = 8
        '
        'txtOneTmPrtcpntCd
        '
        Me.txtOneTmPrtcpntCd.Location = New System.Drawing.Point(97, 9)
        Me.txtOneTmPrtcpntCd.Name = "txtOneTmPrtcpntCd"
        Me.txtOneTmPrtcpntCd.Size = New System.Drawing.Size(216, 20)
        Me.txtOneTmPrtcpntCd.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 27)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "One-time Participant Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmPrmnt
        '
        Me.frmPrmnt.Controls.Add(Me.txtPrmntPrtcpntCd)
        Me.frmPrmnt.Controls.Add(Me.Label1)
        Me.frmPrmnt.Location = New System.Drawing.Point(16, 34)
        Me.frmPrmnt.Name = "frmPrmnt"
        Me.frmPrmnt.Size = New System.Drawing.Size(320, 36)
        Me.frmPrmnt.TabIndex = 7
        '
        'txtPrmntPrtcpntCd
        '
        Me.txtPrmntPrtcpntCd.Location = New System.Drawing.Point(97, 9)
        Me.txtPrmntPrtcpntCd.Name = "txtPrmntPrtcpntCd"
        Me.txtPrmntPrtcpntCd.Size = New System.Drawing.Size(216, 20)
        Me.txtPrmntPrtcpntCd.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 27)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Permanent Participant Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(110, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(220, 29)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "This one-time Participant Code will be required to start or join the conference"
        '
        'optOneTmPrtcpntCd
        '
        Me.optOneTmPrtcpntCd.AutoSize = True
        Me.optOneTmPrtcpntCd.Location = New System.Drawing.Point(10, 76)
        Me.optOneTmPrtcpntCd.Name = "optOneTmPrtcpntCd"
        Me.optOneTmPrtcpntCd.Size = New System.Drawing.Size(170, 17)
        Me.optOneTmPrtcpntCd.TabIndex = 1
        Me.optOneTmPrtcpntCd.TabStop = True
        Me.optOneTmPrtcpntCd.Text = "Use One-time Participant Code"
        Me.optOneTmPrtcpntCd.UseVisualStyleBackColor = True
        '
        'optPrmntPrtcpntCd
        '
        Me.optPrmntPrtcpntCd.AutoSize = True
        Me.optPrmntPrtcpntCd.Location = New System.Drawing.Point(10, 11)
        Me.optPrmntPrtcpntCd.Name = "optPrmntPrtcpntCd"
        Me.optPrmntPrtcpntCd.Size = New System.Drawing.Size(179, 17)
        Me.optPrmntPrtcpntCd.TabIndex = 0
        Me.optPrmntPrtcpntCd.TabStop = True
        Me.optPrmntPrtcpntCd.Text = "Use Permanent Participant Code"
        Me.optPrmntPrtcpntCd.UseVisualStyleBackColor = True
        '
        'btnRmv
        '
        Me.btnRmv.Location = New System.Drawing.Point(257, 175)
        Me.btnRmv.Name = "btnRmv"
        Me.btnRmv.Size = New System.Drawing.Size(75, 23)
        Me.btnRmv.TabIndex = 1
        Me.btnRmv.Text = "Remove"
        Me.btnRmv.UseVisualStyleBackColor = True
        '
        'btnCncl
        '
        Me.btnCncl.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCncl.Location = New System.Drawing.Point(176, 175)
        Me.btnCncl.Name = "btnCncl"
        Me.btnCncl.Size = New System.Drawing.Size(75, 23)
        Me.btnCncl.TabIndex = 2
        Me.btnCncl.Text = "Cancel"
        Me.btnCncl.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(95, 175)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmWD
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCncl
        Me.ClientSize = New System.Drawing.Size(344, 208)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCncl)
        Me.Controls.Add(Me.btnRmv)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmWD"
        Me.Text = "frmWD"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.frmOT.ResumeLayout(False)
        Me.frmOT.PerformLayout()
        Me.frmPrmnt.ResumeLayout(False)
        Me.frmPrmnt.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRmv As System.Windows.Forms.Button
    Friend WithEvents btnCncl As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents optOneTmPrtcpntCd As System.Windows.Forms.RadioButton
    Friend WithEvents optPrmntPrtcpntCd As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents frmPrmnt As System.Windows.Forms.Panel
    Friend WithEvents txtPrmntPrtcpntCd As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents frmOT As System.Windows.Forms.Panel
    Friend WithEvents txtOneTmPrtcpntCd As System.Windows.Forms.TextBox
End Class
