<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminSetup))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkProfileOption = New System.Windows.Forms.CheckBox
        Me.lblSelectRemove = New System.Windows.Forms.Label
        Me.lblSelectNew = New System.Windows.Forms.Label
        Me.lstAdminList = New System.Windows.Forms.ListBox
        Me.lblSelectEdit = New System.Windows.Forms.Label
        Me.btnDone = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.chkProfileOption)
        Me.Panel1.Controls.Add(Me.lblSelectRemove)
        Me.Panel1.Controls.Add(Me.lblSelectNew)
        Me.Panel1.Controls.Add(Me.lstAdminList)
        Me.Panel1.Controls.Add(Me.lblSelectEdit)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(340, 249)
        Me.Panel1.TabIndex = 0
        '
        'chkProfileOption
        '
        Me.chkProfileOption.Location = New System.Drawing.Point(13, 209)
        Me.chkProfileOption.Name = "chkProfileOption"
        Me.chkProfileOption.Size = New System.Drawing.Size(258, 35)
        Me.chkProfileOption.TabIndex = 5
        Me.chkProfileOption.Text = "Checkbox1"
        Me.chkProfileOption.UseVisualStyleBackColor = True
        '
        'lblSelectRemove
        '
        Me.lblSelectRemove.AutoSize = True
        Me.lblSelectRemove.Location = New System.Drawing.Point(3, 40)
        Me.lblSelectRemove.Name = "lblSelectRemove"
        Me.lblSelectRemove.Size = New System.Drawing.Size(264, 13)
        Me.lblSelectRemove.TabIndex = 4
        Me.lblSelectRemove.Text = "Highlight an item and select Remove to delete the item"
        '
        'lblSelectNew
        '
        Me.lblSelectNew.AutoSize = True
        Me.lblSelectNew.Location = New System.Drawing.Point(3, 9)
        Me.lblSelectNew.Name = "lblSelectNew"
        Me.lblSelectNew.Size = New System.Drawing.Size(132, 13)
        Me.lblSelectNew.TabIndex = 3
        Me.lblSelectNew.Text = "Select New to add an item"
        '
        'lstAdminList
        '
        Me.lstAdminList.FormattingEnabled = True
        Me.lstAdminList.Location = New System.Drawing.Point(12, 69)
        Me.lstAdminList.Name = "lstAdminList"
        Me.lstAdminList.ScrollAlwaysVisible = True
        Me.lstAdminList.Size = New System.Drawing.Size(259, 134)
        Me.lstAdminList.Sorted = True
        Me.lstAdminList.TabIndex = 2
        '
        'lblSelectEdit
        '
        Me.lblSelectEdit.AutoSize = True
        Me.lblSelectEdit.Location = New System.Drawing.Point(3, 24)
        Me.lblSelectEdit.Name = "lblSelectEdit"
        Me.lblSelectEdit.Size = New System.Drawing.Size(249, 13)
        Me.lblSelectEdit.TabIndex = 1
        Me.lblSelectEdit.Text = "Highlight an item and select Edit to change the item"
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(255, 255)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(75, 23)
        Me.btnDone.TabIndex = 1
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(93, 255)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 2
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(174, 255)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 3
        Me.btnRemove.Text = "&Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(12, 255)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(75, 23)
        Me.btnNew.TabIndex = 4
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'frmAdminSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(340, 289)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAdminSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Update Profiles"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblSelectEdit As System.Windows.Forms.Label
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents lstAdminList As System.Windows.Forms.ListBox
    Friend WithEvents lblSelectRemove As System.Windows.Forms.Label
    Friend WithEvents lblSelectNew As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents chkProfileOption As System.Windows.Forms.CheckBox


End Class
