<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCstmzCB
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        IsInitializing = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        IsInitializing = False
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtGrp1Lbl As System.Windows.Forms.TextBox
	Public WithEvents txtGrp3Lbl As System.Windows.Forms.TextBox
	Public WithEvents txtGrp2Lbl As System.Windows.Forms.TextBox
	Public WithEvents lblCstmTbLbl As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents fra2007 As System.Windows.Forms.GroupBox
	Public WithEvents txtCntrlBtnCptn As System.Windows.Forms.TextBox
	Public WithEvents txtCntrlBtnTltp As System.Windows.Forms.TextBox
	Public WithEvents chkCBExplr As System.Windows.Forms.CheckBox
	Public WithEvents _optnBtns_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optnBtns_1 As System.Windows.Forms.RadioButton
	Public WithEvents lblCptn As System.Windows.Forms.Label
	Public WithEvents lblTltp As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmbOELctn As System.Windows.Forms.ComboBox
    Public WithEvents cmbWELctn As System.Windows.Forms.ComboBox
    Public WithEvents chkSmAbv As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents fraOL2000 As System.Windows.Forms.GroupBox
    Public WithEvents cmdCncl As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents optnBtns As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCstmzCB))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.fraOL2000 = New System.Windows.Forms.GroupBox()
Me.grdGroupLocations = New System.Windows.Forms.DataGridView()
Me.clmTab = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.clmEmlHm = New System.Windows.Forms.DataGridViewCheckBoxColumn()
Me.clmEmlCstm = New System.Windows.Forms.DataGridViewCheckBoxColumn()
Me.clmAptmntHm = New System.Windows.Forms.DataGridViewCheckBoxColumn()
Me.fra2007 = New System.Windows.Forms.GroupBox()
Me.txtCstmTbLbl = New System.Windows.Forms.TextBox()
Me.Label6 = New System.Windows.Forms.Label()
Me.txtGrp1Lbl = New System.Windows.Forms.TextBox()
Me.txtGrp3Lbl = New System.Windows.Forms.TextBox()
Me.txtGrp2Lbl = New System.Windows.Forms.TextBox()
Me.lblCstmTbLbl = New System.Windows.Forms.Label()
Me.Label3 = New System.Windows.Forms.Label()
Me.Label4 = New System.Windows.Forms.Label()
Me.Frame2 = New System.Windows.Forms.GroupBox()
Me.txtCntrlBtnCptn = New System.Windows.Forms.TextBox()
Me.txtCntrlBtnTltp = New System.Windows.Forms.TextBox()
Me.chkCBExplr = New System.Windows.Forms.CheckBox()
Me._optnBtns_0 = New System.Windows.Forms.RadioButton()
Me._optnBtns_1 = New System.Windows.Forms.RadioButton()
Me.lblCptn = New System.Windows.Forms.Label()
Me.lblTltp = New System.Windows.Forms.Label()
Me.Frame1 = New System.Windows.Forms.GroupBox()
Me.Label20 = New System.Windows.Forms.Label()
Me.Label19 = New System.Windows.Forms.Label()
Me.cmbOELctn = New System.Windows.Forms.ComboBox()
Me.cmbWELctn = New System.Windows.Forms.ComboBox()
Me.chkSmAbv = New System.Windows.Forms.CheckBox()
Me.Label1 = New System.Windows.Forms.Label()
Me.Label2 = New System.Windows.Forms.Label()
Me.Label5 = New System.Windows.Forms.Label()
Me.cmdCncl = New System.Windows.Forms.Button()
Me.cmdOK = New System.Windows.Forms.Button()
Me.optnBtns = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
Me.fraOL2000.SuspendLayout()
CType(Me.grdGroupLocations, System.ComponentModel.ISupportInitialize).BeginInit()
Me.fra2007.SuspendLayout()
Me.Frame2.SuspendLayout()
Me.Frame1.SuspendLayout()
CType(Me.optnBtns, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'fraOL2000
'
Me.fraOL2000.BackColor = System.Drawing.SystemColors.Window
Me.fraOL2000.Controls.Add(Me.grdGroupLocations)
Me.fraOL2000.Controls.Add(Me.fra2007)
Me.fraOL2000.Controls.Add(Me.Frame2)
Me.fraOL2000.Controls.Add(Me.Frame1)
Me.fraOL2000.ForeColor = System.Drawing.SystemColors.ControlText
Me.fraOL2000.Location = New System.Drawing.Point(1, 0)
Me.fraOL2000.Name = "fraOL2000"
Me.fraOL2000.Padding = New System.Windows.Forms.Padding(0)
Me.fraOL2000.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.fraOL2000.Size = New System.Drawing.Size(798, 302)
Me.fraOL2000.TabIndex = 0
Me.fraOL2000.TabStop = False
Me.fraOL2000.Text = "Ribbon Configuration "
'
'grdGroupLocations
'
Me.grdGroupLocations.AllowUserToAddRows = False
Me.grdGroupLocations.AllowUserToDeleteRows = False
Me.grdGroupLocations.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
Me.grdGroupLocations.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmTab, Me.clmEmlHm, Me.clmEmlCstm, Me.clmAptmntHm})
Me.grdGroupLocations.Location = New System.Drawing.Point(423, 16)
Me.grdGroupLocations.Name = "grdGroupLocations"
Me.grdGroupLocations.RowHeadersVisible = False
Me.grdGroupLocations.ScrollBars = System.Windows.Forms.ScrollBars.None
Me.grdGroupLocations.Size = New System.Drawing.Size(366, 266)
Me.grdGroupLocations.TabIndex = 46
'
'clmTab
'
Me.clmTab.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
Me.clmTab.HeaderText = "Outlook Tab"
Me.clmTab.Name = "clmTab"
Me.clmTab.ReadOnly = True
Me.clmTab.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
Me.clmTab.Width = 91
'
'clmEmlHm
'
Me.clmEmlHm.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
Me.clmEmlHm.FalseValue = "0"
Me.clmEmlHm.HeaderText = "Group 1"
Me.clmEmlHm.Name = "clmEmlHm"
Me.clmEmlHm.TrueValue = "1"
'
'clmEmlCstm
'
Me.clmEmlCstm.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
Me.clmEmlCstm.FalseValue = "0"
Me.clmEmlCstm.HeaderText = "Group 2"
Me.clmEmlCstm.Name = "clmEmlCstm"
Me.clmEmlCstm.TrueValue = "1"
'
'clmAptmntHm
'
Me.clmAptmntHm.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
Me.clmAptmntHm.FalseValue = "0"
Me.clmAptmntHm.HeaderText = "Group 3"
Me.clmAptmntHm.Name = "clmAptmntHm"
Me.clmAptmntHm.TrueValue = "1"
'
'fra2007
'
Me.fra2007.BackColor = System.Drawing.SystemColors.Window
Me.fra2007.Controls.Add(Me.txtCstmTbLbl)
Me.fra2007.Controls.Add(Me.Label6)
Me.fra2007.Controls.Add(Me.txtGrp1Lbl)
Me.fra2007.Controls.Add(Me.txtGrp3Lbl)
Me.fra2007.Controls.Add(Me.txtGrp2Lbl)
Me.fra2007.Controls.Add(Me.lblCstmTbLbl)
Me.fra2007.Controls.Add(Me.Label3)
Me.fra2007.Controls.Add(Me.Label4)
Me.fra2007.ForeColor = System.Drawing.SystemColors.ControlText
Me.fra2007.Location = New System.Drawing.Point(11, 16)
Me.fra2007.Name = "fra2007"
Me.fra2007.Padding = New System.Windows.Forms.Padding(0)
Me.fra2007.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.fra2007.Size = New System.Drawing.Size(406, 185)
Me.fra2007.TabIndex = 15
Me.fra2007.TabStop = False
Me.fra2007.Text = "Customize Ribbon"
'
'txtCstmTbLbl
'
Me.txtCstmTbLbl.Location = New System.Drawing.Point(124, 28)
Me.txtCstmTbLbl.Name = "txtCstmTbLbl"
Me.txtCstmTbLbl.Size = New System.Drawing.Size(277, 20)
Me.txtCstmTbLbl.TabIndex = 32
Me.txtCstmTbLbl.Text = "txtCstmTbLbl"
'
'Label6
'
Me.Label6.Location = New System.Drawing.Point(16, 31)
Me.Label6.Name = "Label6"
Me.Label6.Size = New System.Drawing.Size(102, 17)
Me.Label6.TabIndex = 31
Me.Label6.Text = "Custom Tab Label"
Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'txtGrp1Lbl
'
Me.txtGrp1Lbl.AcceptsReturn = True
Me.txtGrp1Lbl.BackColor = System.Drawing.SystemColors.Window
Me.txtGrp1Lbl.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtGrp1Lbl.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtGrp1Lbl.Location = New System.Drawing.Point(95, 71)
Me.txtGrp1Lbl.MaxLength = 0
Me.txtGrp1Lbl.Name = "txtGrp1Lbl"
Me.txtGrp1Lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtGrp1Lbl.Size = New System.Drawing.Size(306, 20)
Me.txtGrp1Lbl.TabIndex = 26
Me.txtGrp1Lbl.Text = "txtGrp1Lbl"
'
'txtGrp3Lbl
'
Me.txtGrp3Lbl.AcceptsReturn = True
Me.txtGrp3Lbl.BackColor = System.Drawing.SystemColors.Window
Me.txtGrp3Lbl.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtGrp3Lbl.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtGrp3Lbl.Location = New System.Drawing.Point(95, 123)
Me.txtGrp3Lbl.MaxLength = 0
Me.txtGrp3Lbl.Name = "txtGrp3Lbl"
Me.txtGrp3Lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtGrp3Lbl.Size = New System.Drawing.Size(306, 20)
Me.txtGrp3Lbl.TabIndex = 30
Me.txtGrp3Lbl.Text = "txtGrp3Lbl"
'
'txtGrp2Lbl
'
Me.txtGrp2Lbl.AcceptsReturn = True
Me.txtGrp2Lbl.BackColor = System.Drawing.SystemColors.Window
Me.txtGrp2Lbl.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtGrp2Lbl.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtGrp2Lbl.Location = New System.Drawing.Point(95, 97)
Me.txtGrp2Lbl.MaxLength = 0
Me.txtGrp2Lbl.Name = "txtGrp2Lbl"
Me.txtGrp2Lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtGrp2Lbl.Size = New System.Drawing.Size(306, 20)
Me.txtGrp2Lbl.TabIndex = 28
Me.txtGrp2Lbl.Text = "txtGrp2Lbl"
'
'lblCstmTbLbl
'
Me.lblCstmTbLbl.BackColor = System.Drawing.Color.Transparent
Me.lblCstmTbLbl.Cursor = System.Windows.Forms.Cursors.Default
Me.lblCstmTbLbl.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblCstmTbLbl.Location = New System.Drawing.Point(5, 74)
Me.lblCstmTbLbl.Name = "lblCstmTbLbl"
Me.lblCstmTbLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblCstmTbLbl.Size = New System.Drawing.Size(84, 17)
Me.lblCstmTbLbl.TabIndex = 25
Me.lblCstmTbLbl.Text = "Group1Label"
Me.lblCstmTbLbl.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'Label3
'
Me.Label3.BackColor = System.Drawing.Color.Transparent
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(3, 126)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(85, 17)
Me.Label3.TabIndex = 29
Me.Label3.Text = "Group3Label"
Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'Label4
'
Me.Label4.BackColor = System.Drawing.Color.Transparent
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(3, 100)
Me.Label4.Name = "Label4"
Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label4.Size = New System.Drawing.Size(85, 17)
Me.Label4.TabIndex = 27
Me.Label4.Text = "Group2Label"
Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'Frame2
'
Me.Frame2.BackColor = System.Drawing.SystemColors.Window
Me.Frame2.Controls.Add(Me.txtCntrlBtnCptn)
Me.Frame2.Controls.Add(Me.txtCntrlBtnTltp)
Me.Frame2.Controls.Add(Me.chkCBExplr)
Me.Frame2.Controls.Add(Me._optnBtns_0)
Me.Frame2.Controls.Add(Me._optnBtns_1)
Me.Frame2.Controls.Add(Me.lblCptn)
Me.Frame2.Controls.Add(Me.lblTltp)
Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame2.Location = New System.Drawing.Point(432, 383)
Me.Frame2.Name = "Frame2"
Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame2.Size = New System.Drawing.Size(366, 161)
Me.Frame2.TabIndex = 7
Me.Frame2.TabStop = False
Me.Frame2.Text = "Command Bar Style OL2002,3,7 "
Me.Frame2.Visible = False
'
'txtCntrlBtnCptn
'
Me.txtCntrlBtnCptn.AcceptsReturn = True
Me.txtCntrlBtnCptn.BackColor = System.Drawing.SystemColors.Window
Me.txtCntrlBtnCptn.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtCntrlBtnCptn.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtCntrlBtnCptn.Location = New System.Drawing.Point(118, 90)
Me.txtCntrlBtnCptn.MaxLength = 0
Me.txtCntrlBtnCptn.Name = "txtCntrlBtnCptn"
Me.txtCntrlBtnCptn.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtCntrlBtnCptn.Size = New System.Drawing.Size(241, 20)
Me.txtCntrlBtnCptn.TabIndex = 12
Me.txtCntrlBtnCptn.Text = "txtCntrlBtnCptn"
'
'txtCntrlBtnTltp
'
Me.txtCntrlBtnTltp.AcceptsReturn = True
Me.txtCntrlBtnTltp.BackColor = System.Drawing.SystemColors.Window
Me.txtCntrlBtnTltp.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtCntrlBtnTltp.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtCntrlBtnTltp.Location = New System.Drawing.Point(118, 113)
Me.txtCntrlBtnTltp.MaxLength = 0
Me.txtCntrlBtnTltp.Name = "txtCntrlBtnTltp"
Me.txtCntrlBtnTltp.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtCntrlBtnTltp.Size = New System.Drawing.Size(241, 20)
Me.txtCntrlBtnTltp.TabIndex = 14
Me.txtCntrlBtnTltp.Text = "txtCntrlBtnTltp"
'
'chkCBExplr
'
Me.chkCBExplr.BackColor = System.Drawing.SystemColors.Window
Me.chkCBExplr.Cursor = System.Windows.Forms.Cursors.Default
Me.chkCBExplr.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkCBExplr.Location = New System.Drawing.Point(3, 16)
Me.chkCBExplr.Name = "chkCBExplr"
Me.chkCBExplr.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkCBExplr.Size = New System.Drawing.Size(305, 17)
Me.chkCBExplr.TabIndex = 8
Me.chkCBExplr.Text = "Check to add controls to the Main window"
Me.chkCBExplr.UseVisualStyleBackColor = False
'
'_optnBtns_0
'
Me._optnBtns_0.BackColor = System.Drawing.SystemColors.Window
Me._optnBtns_0.Cursor = System.Windows.Forms.Cursors.Default
Me._optnBtns_0.ForeColor = System.Drawing.SystemColors.ControlText
Me.optnBtns.SetIndex(Me._optnBtns_0, CType(0, Short))
Me._optnBtns_0.Location = New System.Drawing.Point(12, 39)
Me._optnBtns_0.Name = "_optnBtns_0"
Me._optnBtns_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optnBtns_0.Size = New System.Drawing.Size(353, 17)
Me._optnBtns_0.TabIndex = 9
Me._optnBtns_0.TabStop = True
Me._optnBtns_0.Text = "Select this option to add buttons to the command bar."
Me._optnBtns_0.UseVisualStyleBackColor = False
'
'_optnBtns_1
'
Me._optnBtns_1.BackColor = System.Drawing.SystemColors.Window
Me._optnBtns_1.Cursor = System.Windows.Forms.Cursors.Default
Me._optnBtns_1.ForeColor = System.Drawing.SystemColors.ControlText
Me.optnBtns.SetIndex(Me._optnBtns_1, CType(1, Short))
Me._optnBtns_1.Location = New System.Drawing.Point(12, 57)
Me._optnBtns_1.Name = "_optnBtns_1"
Me._optnBtns_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optnBtns_1.Size = New System.Drawing.Size(276, 33)
Me._optnBtns_1.TabIndex = 10
Me._optnBtns_1.TabStop = True
Me._optnBtns_1.Text = "Select this option to add buttons to a dropdown box on the command bar."
Me._optnBtns_1.UseVisualStyleBackColor = False
'
'lblCptn
'
Me.lblCptn.BackColor = System.Drawing.Color.Transparent
Me.lblCptn.Cursor = System.Windows.Forms.Cursors.Default
Me.lblCptn.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblCptn.Location = New System.Drawing.Point(9, 93)
Me.lblCptn.Name = "lblCptn"
Me.lblCptn.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblCptn.Size = New System.Drawing.Size(103, 17)
Me.lblCptn.TabIndex = 11
Me.lblCptn.Text = "Drop Down Label"
Me.lblCptn.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'lblTltp
'
Me.lblTltp.BackColor = System.Drawing.Color.Transparent
Me.lblTltp.Cursor = System.Windows.Forms.Cursors.Default
Me.lblTltp.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblTltp.Location = New System.Drawing.Point(3, 116)
Me.lblTltp.Name = "lblTltp"
Me.lblTltp.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblTltp.Size = New System.Drawing.Size(109, 16)
Me.lblTltp.TabIndex = 13
Me.lblTltp.Text = "Drop Down Tool Tip"
Me.lblTltp.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'Frame1
'
Me.Frame1.BackColor = System.Drawing.SystemColors.Window
Me.Frame1.Controls.Add(Me.Label20)
Me.Frame1.Controls.Add(Me.Label19)
Me.Frame1.Controls.Add(Me.cmbOELctn)
Me.Frame1.Controls.Add(Me.cmbWELctn)
Me.Frame1.Controls.Add(Me.chkSmAbv)
Me.Frame1.Controls.Add(Me.Label1)
Me.Frame1.Controls.Add(Me.Label2)
Me.Frame1.Controls.Add(Me.Label5)
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(19, 386)
Me.Frame1.Name = "Frame1"
Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame1.Size = New System.Drawing.Size(406, 161)
Me.Frame1.TabIndex = 1
Me.Frame1.TabStop = False
Me.Frame1.Text = "Location  "
Me.Frame1.Visible = False
'
'Label20
'
Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Label20.Location = New System.Drawing.Point(8, 109)
Me.Label20.Name = "Label20"
Me.Label20.Size = New System.Drawing.Size(386, 1)
Me.Label20.TabIndex = 38
Me.Label20.Text = "Label20"
'
'Label19
'
Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Label19.Location = New System.Drawing.Point(8, 66)
Me.Label19.Name = "Label19"
Me.Label19.Size = New System.Drawing.Size(384, 1)
Me.Label19.TabIndex = 37
Me.Label19.Text = "Label19"
'
'cmbOELctn
'
Me.cmbOELctn.BackColor = System.Drawing.SystemColors.Window
Me.cmbOELctn.Cursor = System.Windows.Forms.Cursors.Default
Me.cmbOELctn.ForeColor = System.Drawing.SystemColors.WindowText
Me.cmbOELctn.Items.AddRange(New Object() {"Menu Bar", "Standard"})
Me.cmbOELctn.Location = New System.Drawing.Point(144, 77)
Me.cmbOELctn.Name = "cmbOELctn"
Me.cmbOELctn.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmbOELctn.Size = New System.Drawing.Size(241, 21)
Me.cmbOELctn.TabIndex = 3
Me.cmbOELctn.Text = "cmbOELctn"
'
'cmbWELctn
'
Me.cmbWELctn.BackColor = System.Drawing.SystemColors.Window
Me.cmbWELctn.Cursor = System.Windows.Forms.Cursors.Default
Me.cmbWELctn.ForeColor = System.Drawing.SystemColors.WindowText
Me.cmbWELctn.Items.AddRange(New Object() {"Menu Bar", "E-mail"})
Me.cmbWELctn.Location = New System.Drawing.Point(144, 134)
Me.cmbWELctn.Name = "cmbWELctn"
Me.cmbWELctn.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmbWELctn.Size = New System.Drawing.Size(241, 21)
Me.cmbWELctn.TabIndex = 6
Me.cmbWELctn.Text = "cmbWELctn"
'
'chkSmAbv
'
Me.chkSmAbv.BackColor = System.Drawing.SystemColors.Window
Me.chkSmAbv.Cursor = System.Windows.Forms.Cursors.Default
Me.chkSmAbv.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkSmAbv.Location = New System.Drawing.Point(144, 115)
Me.chkSmAbv.Name = "chkSmAbv"
Me.chkSmAbv.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkSmAbv.Size = New System.Drawing.Size(241, 17)
Me.chkSmAbv.TabIndex = 5
Me.chkSmAbv.Text = "Same as above (recommended)"
Me.chkSmAbv.UseVisualStyleBackColor = False
'
'Label1
'
Me.Label1.BackColor = System.Drawing.Color.Transparent
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(8, 13)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(393, 54)
Me.Label1.TabIndex = 35
Me.Label1.Text = resources.GetString("Label1.Text")
'
'Label2
'
Me.Label2.BackColor = System.Drawing.Color.Transparent
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(8, 68)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(121, 41)
Me.Label2.TabIndex = 2
Me.Label2.Text = "Appointment and Outlook E-mail Editor command bar name"
'
'Label5
'
Me.Label5.BackColor = System.Drawing.Color.Transparent
Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(8, 118)
Me.Label5.Name = "Label5"
Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label5.Size = New System.Drawing.Size(121, 33)
Me.Label5.TabIndex = 4
Me.Label5.Text = "Word Email Editor command bar name"
'
'cmdCncl
'
Me.cmdCncl.BackColor = System.Drawing.SystemColors.Control
Me.cmdCncl.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdCncl.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdCncl.Location = New System.Drawing.Point(348, 308)
Me.cmdCncl.Name = "cmdCncl"
Me.cmdCncl.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdCncl.Size = New System.Drawing.Size(65, 25)
Me.cmdCncl.TabIndex = 34
Me.cmdCncl.Text = "Cancel"
Me.cmdCncl.UseVisualStyleBackColor = False
'
'cmdOK
'
Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdOK.Location = New System.Drawing.Point(277, 308)
Me.cmdOK.Name = "cmdOK"
Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdOK.Size = New System.Drawing.Size(65, 25)
Me.cmdOK.TabIndex = 33
Me.cmdOK.Text = "OK"
Me.cmdOK.UseVisualStyleBackColor = False
'
'frmCstmzCB
'
Me.AcceptButton = Me.cmdOK
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.CancelButton = Me.cmdCncl
Me.ClientSize = New System.Drawing.Size(801, 340)
Me.Controls.Add(Me.fraOL2000)
Me.Controls.Add(Me.cmdCncl)
Me.Controls.Add(Me.cmdOK)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(4, 23)
Me.Name = "frmCstmzCB"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
Me.Text = "Customize Command Bar /Ribbon"
Me.fraOL2000.ResumeLayout(False)
CType(Me.grdGroupLocations, System.ComponentModel.ISupportInitialize).EndInit()
Me.fra2007.ResumeLayout(False)
Me.fra2007.PerformLayout()
Me.Frame2.ResumeLayout(False)
Me.Frame2.PerformLayout()
Me.Frame1.ResumeLayout(False)
CType(Me.optnBtns, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents grdGroupLocations As System.Windows.Forms.DataGridView
    Friend WithEvents txtCstmTbLbl As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents clmTab As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmEmlHm As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents clmEmlCstm As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents clmAptmntHm As System.Windows.Forms.DataGridViewCheckBoxColumn
#End Region
End Class
