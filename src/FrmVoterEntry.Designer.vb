Partial Class FrmVoterEntry
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.BtnEDelete = New System.Windows.Forms.Button()
        Me.BtnEEdit = New System.Windows.Forms.Button()
        Me.BtnEAdd = New System.Windows.Forms.Button()
        Me.BtnInsertAfter = New System.Windows.Forms.Button()
        Me.ChkNonVoter = New System.Windows.Forms.CheckBox()
        Me.BtnRun = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnImport = New System.Windows.Forms.Button()
        Me.BtnSAddition = New System.Windows.Forms.Button()
        Me.CmbStatus = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtAcPartNo = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtAge = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbSex = New System.Windows.Forms.ComboBox()
        Me.TxtrSurname = New System.Windows.Forms.TextBox()
        Me.TxtrName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbrType = New System.Windows.Forms.ComboBox()
        Me.TxtHousNo = New System.Windows.Forms.TextBox()
        Me.TxtSlNo = New System.Windows.Forms.TextBox()
        Me.TxtsurName = New System.Windows.Forms.TextBox()
        Me.TxtNm = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtAcNo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtBoothNo = New System.Windows.Forms.TextBox()
        Me.TxtBoothName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtWardNo = New System.Windows.Forms.TextBox()
        Me.TxtWardName = New System.Windows.Forms.TextBox()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPanchayat = New System.Windows.Forms.TextBox()
        Me.CmbAreaName = New System.Windows.Forms.ComboBox()
        Me.LblCmbIndex = New System.Windows.Forms.Label()
        Me.LblAreaID = New System.Windows.Forms.Label()
        Me.LblMode = New System.Windows.Forms.Label()
        Me.TxtEpicNo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblAC_no = New System.Windows.Forms.Label()
        Me.CmbCategory = New System.Windows.Forms.ComboBox()
        Me.LblBatchDeleteStartNo = New System.Windows.Forms.Label()
        Me.LblBatchDeleteEndNo = New System.Windows.Forms.Label()
        Me.btnUP = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.AllowUserToResizeColumns = False
        Me.Dgv1.AllowUserToResizeRows = False
        Me.Dgv1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Dgv1.Location = New System.Drawing.Point(12, 226)
        Me.Dgv1.MultiSelect = False
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Cascadia Mono", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dgv1.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1.Size = New System.Drawing.Size(694, 417)
        Me.Dgv1.TabIndex = 92
        '
        'BtnEDelete
        '
        Me.BtnEDelete.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEDelete.Location = New System.Drawing.Point(638, 191)
        Me.BtnEDelete.Name = "BtnEDelete"
        Me.BtnEDelete.Size = New System.Drawing.Size(53, 29)
        Me.BtnEDelete.TabIndex = 91
        Me.BtnEDelete.Text = "&Delete"
        Me.BtnEDelete.UseVisualStyleBackColor = True
        '
        'BtnEEdit
        '
        Me.BtnEEdit.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEEdit.Location = New System.Drawing.Point(579, 191)
        Me.BtnEEdit.Name = "BtnEEdit"
        Me.BtnEEdit.Size = New System.Drawing.Size(53, 29)
        Me.BtnEEdit.TabIndex = 90
        Me.BtnEEdit.Text = "&Edit"
        Me.BtnEEdit.UseVisualStyleBackColor = True
        '
        'BtnEAdd
        '
        Me.BtnEAdd.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEAdd.Location = New System.Drawing.Point(520, 191)
        Me.BtnEAdd.Name = "BtnEAdd"
        Me.BtnEAdd.Size = New System.Drawing.Size(53, 29)
        Me.BtnEAdd.TabIndex = 89
        Me.BtnEAdd.Text = "&Add"
        Me.BtnEAdd.UseVisualStyleBackColor = True
        '
        'BtnInsertAfter
        '
        Me.BtnInsertAfter.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnInsertAfter.Location = New System.Drawing.Point(424, 191)
        Me.BtnInsertAfter.Name = "BtnInsertAfter"
        Me.BtnInsertAfter.Size = New System.Drawing.Size(87, 29)
        Me.BtnInsertAfter.TabIndex = 88
        Me.BtnInsertAfter.Text = "Insert After"
        Me.BtnInsertAfter.UseVisualStyleBackColor = True
        '
        'ChkNonVoter
        '
        Me.ChkNonVoter.AutoSize = True
        Me.ChkNonVoter.Location = New System.Drawing.Point(419, -8)
        Me.ChkNonVoter.Name = "ChkNonVoter"
        Me.ChkNonVoter.Size = New System.Drawing.Size(141, 17)
        Me.ChkNonVoter.TabIndex = 87
        Me.ChkNonVoter.Text = "Insert as Non Voter Data"
        Me.ChkNonVoter.UseVisualStyleBackColor = True
        Me.ChkNonVoter.Visible = False
        '
        'BtnRun
        '
        Me.BtnRun.Font = New System.Drawing.Font("Cascadia Mono", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRun.Location = New System.Drawing.Point(162, 191)
        Me.BtnRun.Name = "BtnRun"
        Me.BtnRun.Size = New System.Drawing.Size(49, 28)
        Me.BtnRun.TabIndex = 86
        Me.BtnRun.Text = "Run"
        Me.BtnRun.UseVisualStyleBackColor = True
        '
        'BtnPrint
        '
        Me.BtnPrint.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrint.ForeColor = System.Drawing.Color.Black
        Me.BtnPrint.Location = New System.Drawing.Point(638, 141)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(53, 35)
        Me.BtnPrint.TabIndex = 84
        Me.BtnPrint.Text = "Print"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnImport
        '
        Me.BtnImport.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BtnImport.Location = New System.Drawing.Point(579, 141)
        Me.BtnImport.Name = "BtnImport"
        Me.BtnImport.Size = New System.Drawing.Size(53, 35)
        Me.BtnImport.TabIndex = 82
        Me.BtnImport.Text = "Import"
        Me.BtnImport.UseVisualStyleBackColor = False
        '
        'BtnSAddition
        '
        Me.BtnSAddition.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSAddition.Location = New System.Drawing.Point(473, 141)
        Me.BtnSAddition.Name = "BtnSAddition"
        Me.BtnSAddition.Size = New System.Drawing.Size(100, 35)
        Me.BtnSAddition.TabIndex = 81
        Me.BtnSAddition.Text = "Status Addition"
        Me.BtnSAddition.UseVisualStyleBackColor = True
        '
        'CmbStatus
        '
        Me.CmbStatus.Enabled = False
        Me.CmbStatus.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbStatus.FormattingEnabled = True
        Me.CmbStatus.Items.AddRange(New Object() {"Normal", "Addition"})
        Me.CmbStatus.Location = New System.Drawing.Point(213, 146)
        Me.CmbStatus.Name = "CmbStatus"
        Me.CmbStatus.Size = New System.Drawing.Size(75, 26)
        Me.CmbStatus.TabIndex = 79
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(225, 124)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 15)
        Me.Label13.TabIndex = 80
        Me.Label13.Text = "Status"
        '
        'TxtAcPartNo
        '
        Me.TxtAcPartNo.Enabled = False
        Me.TxtAcPartNo.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAcPartNo.Location = New System.Drawing.Point(162, 145)
        Me.TxtAcPartNo.Name = "TxtAcPartNo"
        Me.TxtAcPartNo.Size = New System.Drawing.Size(49, 26)
        Me.TxtAcPartNo.TabIndex = 78
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(95, 152)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 15)
        Me.Label12.TabIndex = 77
        Me.Label12.Text = "Ac Part No"
        '
        'TxtAge
        '
        Me.TxtAge.Enabled = False
        Me.TxtAge.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAge.Location = New System.Drawing.Point(47, 147)
        Me.TxtAge.Name = "TxtAge"
        Me.TxtAge.Size = New System.Drawing.Size(42, 26)
        Me.TxtAge.TabIndex = 76
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 153)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 15)
        Me.Label11.TabIndex = 75
        Me.Label11.Text = "Age"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(600, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 13)
        Me.Label10.TabIndex = 74
        Me.Label10.Text = "Sex"
        '
        'CmbSex
        '
        Me.CmbSex.Enabled = False
        Me.CmbSex.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSex.FormattingEnabled = True
        Me.CmbSex.Items.AddRange(New Object() {"M", "F", "O"})
        Me.CmbSex.Location = New System.Drawing.Point(638, 102)
        Me.CmbSex.Name = "CmbSex"
        Me.CmbSex.Size = New System.Drawing.Size(53, 26)
        Me.CmbSex.TabIndex = 73
        '
        'TxtrSurname
        '
        Me.TxtrSurname.Enabled = False
        Me.TxtrSurname.Font = New System.Drawing.Font("Cascadia Mono", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtrSurname.Location = New System.Drawing.Point(463, 102)
        Me.TxtrSurname.Name = "TxtrSurname"
        Me.TxtrSurname.Size = New System.Drawing.Size(131, 26)
        Me.TxtrSurname.TabIndex = 72
        '
        'TxtrName
        '
        Me.TxtrName.Enabled = False
        Me.TxtrName.Font = New System.Drawing.Font("Cascadia Mono", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtrName.Location = New System.Drawing.Point(280, 101)
        Me.TxtrName.Name = "TxtrName"
        Me.TxtrName.Size = New System.Drawing.Size(172, 26)
        Me.TxtrName.TabIndex = 71
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(184, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 13)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "Relative's Name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 105)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 15)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "Relative Type"
        '
        'CmbrType
        '
        Me.CmbrType.Enabled = False
        Me.CmbrType.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbrType.FormattingEnabled = True
        Me.CmbrType.Items.AddRange(New Object() {"F", "H", "M", "O"})
        Me.CmbrType.Location = New System.Drawing.Point(106, 103)
        Me.CmbrType.Name = "CmbrType"
        Me.CmbrType.Size = New System.Drawing.Size(53, 26)
        Me.CmbrType.TabIndex = 68
        '
        'TxtHousNo
        '
        Me.TxtHousNo.Enabled = False
        Me.TxtHousNo.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHousNo.Location = New System.Drawing.Point(277, 69)
        Me.TxtHousNo.Name = "TxtHousNo"
        Me.TxtHousNo.Size = New System.Drawing.Size(59, 26)
        Me.TxtHousNo.TabIndex = 64
        '
        'TxtSlNo
        '
        Me.TxtSlNo.Enabled = False
        Me.TxtSlNo.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSlNo.Location = New System.Drawing.Point(52, 71)
        Me.TxtSlNo.Name = "TxtSlNo"
        Me.TxtSlNo.Size = New System.Drawing.Size(47, 26)
        Me.TxtSlNo.TabIndex = 60
        '
        'TxtsurName
        '
        Me.TxtsurName.Enabled = False
        Me.TxtsurName.Font = New System.Drawing.Font("Cascadia Mono", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtsurName.Location = New System.Drawing.Point(569, 69)
        Me.TxtsurName.Name = "TxtsurName"
        Me.TxtsurName.Size = New System.Drawing.Size(122, 26)
        Me.TxtsurName.TabIndex = 67
        '
        'TxtNm
        '
        Me.TxtNm.Enabled = False
        Me.TxtNm.Font = New System.Drawing.Font("Cascadia Mono", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNm.Location = New System.Drawing.Point(379, 69)
        Me.TxtNm.Name = "TxtNm"
        Me.TxtNm.Size = New System.Drawing.Size(181, 26)
        Me.TxtNm.TabIndex = 66
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(337, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 15)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "Name"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(215, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 15)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "House No"
        '
        'TxtAcNo
        '
        Me.TxtAcNo.Enabled = False
        Me.TxtAcNo.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAcNo.Location = New System.Drawing.Point(157, 71)
        Me.TxtAcNo.Name = "TxtAcNo"
        Me.TxtAcNo.Size = New System.Drawing.Size(58, 26)
        Me.TxtAcNo.TabIndex = 62
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(99, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 15)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Ac ListNo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 15)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Sl No"
        '
        'TxtBoothNo
        '
        Me.TxtBoothNo.Enabled = False
        Me.TxtBoothNo.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBoothNo.Location = New System.Drawing.Point(405, 38)
        Me.TxtBoothNo.Name = "TxtBoothNo"
        Me.TxtBoothNo.Size = New System.Drawing.Size(47, 26)
        Me.TxtBoothNo.TabIndex = 58
        '
        'TxtBoothName
        '
        Me.TxtBoothName.Enabled = False
        Me.TxtBoothName.Font = New System.Drawing.Font("AkrutiOriChandra", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBoothName.Location = New System.Drawing.Point(470, 38)
        Me.TxtBoothName.Name = "TxtBoothName"
        Me.TxtBoothName.Size = New System.Drawing.Size(221, 29)
        Me.TxtBoothName.TabIndex = 57
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(342, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 15)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Booth No"
        '
        'TxtWardNo
        '
        Me.TxtWardNo.Enabled = False
        Me.TxtWardNo.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtWardNo.Location = New System.Drawing.Point(71, 41)
        Me.TxtWardNo.Name = "TxtWardNo"
        Me.TxtWardNo.Size = New System.Drawing.Size(47, 26)
        Me.TxtWardNo.TabIndex = 55
        '
        'TxtWardName
        '
        Me.TxtWardName.Enabled = False
        Me.TxtWardName.Font = New System.Drawing.Font("AkrutiOriChandra", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtWardName.Location = New System.Drawing.Point(124, 38)
        Me.TxtWardName.Name = "TxtWardName"
        Me.TxtWardName.Size = New System.Drawing.Size(190, 29)
        Me.TxtWardName.TabIndex = 54
        '
        'BtnDelete
        '
        Me.BtnDelete.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDelete.Location = New System.Drawing.Point(401, 9)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(57, 23)
        Me.BtnDelete.TabIndex = 53
        Me.BtnDelete.Text = "Delete"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnEdit
        '
        Me.BtnEdit.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEdit.Location = New System.Drawing.Point(350, 8)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(45, 23)
        Me.BtnEdit.TabIndex = 52
        Me.BtnEdit.Text = "Edit"
        Me.BtnEdit.UseVisualStyleBackColor = True
        '
        'BtnNew
        '
        Me.BtnNew.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNew.Location = New System.Drawing.Point(299, 8)
        Me.BtnNew.Name = "BtnNew"
        Me.BtnNew.Size = New System.Drawing.Size(41, 23)
        Me.BtnNew.TabIndex = 51
        Me.BtnNew.Text = "New"
        Me.BtnNew.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 15)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Area Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 15)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Ward No"
        '
        'TxtPanchayat
        '
        Me.TxtPanchayat.Enabled = False
        Me.TxtPanchayat.Font = New System.Drawing.Font("AkrutiOriChandra", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPanchayat.Location = New System.Drawing.Point(470, 6)
        Me.TxtPanchayat.Name = "TxtPanchayat"
        Me.TxtPanchayat.Size = New System.Drawing.Size(221, 29)
        Me.TxtPanchayat.TabIndex = 48
        '
        'CmbAreaName
        '
        Me.CmbAreaName.DropDownHeight = 90
        Me.CmbAreaName.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbAreaName.FormattingEnabled = True
        Me.CmbAreaName.IntegralHeight = False
        Me.CmbAreaName.Location = New System.Drawing.Point(82, 8)
        Me.CmbAreaName.Name = "CmbAreaName"
        Me.CmbAreaName.Size = New System.Drawing.Size(206, 26)
        Me.CmbAreaName.TabIndex = 47
        '
        'LblCmbIndex
        '
        Me.LblCmbIndex.AutoSize = True
        Me.LblCmbIndex.Location = New System.Drawing.Point(26, 3)
        Me.LblCmbIndex.Name = "LblCmbIndex"
        Me.LblCmbIndex.Size = New System.Drawing.Size(48, 13)
        Me.LblCmbIndex.TabIndex = 93
        Me.LblCmbIndex.Text = "Ward No"
        Me.LblCmbIndex.Visible = False
        '
        'LblAreaID
        '
        Me.LblAreaID.AutoSize = True
        Me.LblAreaID.Location = New System.Drawing.Point(10, 3)
        Me.LblAreaID.Name = "LblAreaID"
        Me.LblAreaID.Size = New System.Drawing.Size(48, 13)
        Me.LblAreaID.TabIndex = 94
        Me.LblAreaID.Text = "Ward No"
        Me.LblAreaID.Visible = False
        '
        'LblMode
        '
        Me.LblMode.AutoSize = True
        Me.LblMode.Location = New System.Drawing.Point(277, -4)
        Me.LblMode.Name = "LblMode"
        Me.LblMode.Size = New System.Drawing.Size(34, 13)
        Me.LblMode.TabIndex = 95
        Me.LblMode.Text = "Mode"
        Me.LblMode.Visible = False
        '
        'TxtEpicNo
        '
        Me.TxtEpicNo.Enabled = False
        Me.TxtEpicNo.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEpicNo.Location = New System.Drawing.Point(292, 145)
        Me.TxtEpicNo.Name = "TxtEpicNo"
        Me.TxtEpicNo.Size = New System.Drawing.Size(166, 26)
        Me.TxtEpicNo.TabIndex = 96
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(335, 127)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 15)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "Voter Id No"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblAC_no
        '
        Me.LblAC_no.AutoSize = True
        Me.LblAC_no.Location = New System.Drawing.Point(320, -4)
        Me.LblAC_no.Name = "LblAC_no"
        Me.LblAC_no.Size = New System.Drawing.Size(36, 13)
        Me.LblAC_no.TabIndex = 98
        Me.LblAC_no.Text = "Ac_No"
        Me.LblAC_no.Visible = False
        '
        'CmbCategory
        '
        Me.CmbCategory.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCategory.FormattingEnabled = True
        Me.CmbCategory.Items.AddRange(New Object() {"Missing Data", "Batch Delete", "Batch Change Age", "Repair Sl No", "Export Ac_No to XL", "Update Ac_No from XL", "GP Summary"})
        Me.CmbCategory.Location = New System.Drawing.Point(19, 191)
        Me.CmbCategory.Name = "CmbCategory"
        Me.CmbCategory.Size = New System.Drawing.Size(137, 26)
        Me.CmbCategory.TabIndex = 99
        Me.CmbCategory.Text = "Select"
        '
        'LblBatchDeleteStartNo
        '
        Me.LblBatchDeleteStartNo.AutoSize = True
        Me.LblBatchDeleteStartNo.Location = New System.Drawing.Point(-4, 115)
        Me.LblBatchDeleteStartNo.Name = "LblBatchDeleteStartNo"
        Me.LblBatchDeleteStartNo.Size = New System.Drawing.Size(48, 13)
        Me.LblBatchDeleteStartNo.TabIndex = 100
        Me.LblBatchDeleteStartNo.Text = "Ward No"
        Me.LblBatchDeleteStartNo.Visible = False
        '
        'LblBatchDeleteEndNo
        '
        Me.LblBatchDeleteEndNo.AutoSize = True
        Me.LblBatchDeleteEndNo.Location = New System.Drawing.Point(-4, 139)
        Me.LblBatchDeleteEndNo.Name = "LblBatchDeleteEndNo"
        Me.LblBatchDeleteEndNo.Size = New System.Drawing.Size(48, 13)
        Me.LblBatchDeleteEndNo.TabIndex = 101
        Me.LblBatchDeleteEndNo.Text = "Ward No"
        Me.LblBatchDeleteEndNo.Visible = False
        '
        'btnUP
        '
        Me.btnUP.Font = New System.Drawing.Font("Cascadia Mono", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUP.Location = New System.Drawing.Point(263, 191)
        Me.btnUP.Name = "btnUP"
        Me.btnUP.Size = New System.Drawing.Size(69, 28)
        Me.btnUP.TabIndex = 102
        Me.btnUP.Text = "↑ Up"
        Me.btnUP.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Font = New System.Drawing.Font("Cascadia Mono", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown.Location = New System.Drawing.Point(338, 192)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(81, 27)
        Me.btnDown.TabIndex = 103
        Me.btnDown.Text = "↓ Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'FrmVoterEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 655)
        Me.Controls.Add(Me.CmbAreaName)
        Me.Controls.Add(Me.TxtPanchayat)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUP)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LblBatchDeleteEndNo)
        Me.Controls.Add(Me.LblBatchDeleteStartNo)
        Me.Controls.Add(Me.CmbCategory)
        Me.Controls.Add(Me.LblAC_no)
        Me.Controls.Add(Me.TxtEpicNo)
        Me.Controls.Add(Me.LblMode)
        Me.Controls.Add(Me.LblAreaID)
        Me.Controls.Add(Me.LblCmbIndex)
        Me.Controls.Add(Me.Dgv1)
        Me.Controls.Add(Me.BtnEDelete)
        Me.Controls.Add(Me.BtnEEdit)
        Me.Controls.Add(Me.BtnEAdd)
        Me.Controls.Add(Me.BtnInsertAfter)
        Me.Controls.Add(Me.ChkNonVoter)
        Me.Controls.Add(Me.BtnRun)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnImport)
        Me.Controls.Add(Me.BtnSAddition)
        Me.Controls.Add(Me.CmbStatus)
        Me.Controls.Add(Me.TxtAcPartNo)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtAge)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CmbSex)
        Me.Controls.Add(Me.TxtrSurname)
        Me.Controls.Add(Me.TxtrName)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CmbrType)
        Me.Controls.Add(Me.TxtHousNo)
        Me.Controls.Add(Me.TxtSlNo)
        Me.Controls.Add(Me.TxtsurName)
        Me.Controls.Add(Me.TxtNm)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtAcNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtBoothNo)
        Me.Controls.Add(Me.TxtBoothName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtWardNo)
        Me.Controls.Add(Me.TxtWardName)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVoterEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmVoterEntry"
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
