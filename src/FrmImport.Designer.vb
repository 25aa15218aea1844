<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImport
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtAreaName = New System.Windows.Forms.TextBox()
        Me.LblAreaID = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtAcNo = New System.Windows.Forms.TextBox()
        Me.TxtPartNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSlNoUpto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSlNoFrom = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbBeforeImport = New System.Windows.Forms.ComboBox()
        Me.TxtImport1stSlNo = New System.Windows.Forms.TextBox()
        Me.BtnImport1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ChkFontOdia = New System.Windows.Forms.CheckBox()
        Me.ChkExcept = New System.Windows.Forms.CheckBox()
        Me.ChkFontEnglish = New System.Windows.Forms.CheckBox()
        Me.TxtAcNoPaste = New System.Windows.Forms.TextBox()
        Me.TxtExcept = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblExcept = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.BtnImport2 = New System.Windows.Forms.Button()
        Me.BtnImport3 = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.LblTotalGridData = New System.Windows.Forms.Label()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtAreaName
        '
        Me.TxtAreaName.Enabled = False
        Me.TxtAreaName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAreaName.Location = New System.Drawing.Point(12, 12)
        Me.TxtAreaName.Name = "TxtAreaName"
        Me.TxtAreaName.Size = New System.Drawing.Size(280, 23)
        Me.TxtAreaName.TabIndex = 0
        '
        'LblAreaID
        '
        Me.LblAreaID.AutoSize = True
        Me.LblAreaID.Location = New System.Drawing.Point(314, 48)
        Me.LblAreaID.Name = "LblAreaID"
        Me.LblAreaID.Size = New System.Drawing.Size(40, 16)
        Me.LblAreaID.TabIndex = 1
        Me.LblAreaID.Text = "Label1"
        Me.LblAreaID.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Ac No"
        '
        'TxtAcNo
        '
        Me.TxtAcNo.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAcNo.Location = New System.Drawing.Point(74, 41)
        Me.TxtAcNo.Name = "TxtAcNo"
        Me.TxtAcNo.Size = New System.Drawing.Size(74, 23)
        Me.TxtAcNo.TabIndex = 0
        '
        'TxtPartNo
        '
        Me.TxtPartNo.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(218, 41)
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(74, 23)
        Me.TxtPartNo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(167, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Part No"
        '
        'TxtSlNoUpto
        '
        Me.TxtSlNoUpto.Enabled = False
        Me.TxtSlNoUpto.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSlNoUpto.Location = New System.Drawing.Point(218, 81)
        Me.TxtSlNoUpto.Name = "TxtSlNoUpto"
        Me.TxtSlNoUpto.Size = New System.Drawing.Size(74, 23)
        Me.TxtSlNoUpto.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(154, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Sl No Upto"
        '
        'TxtSlNoFrom
        '
        Me.TxtSlNoFrom.Enabled = False
        Me.TxtSlNoFrom.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSlNoFrom.Location = New System.Drawing.Point(74, 81)
        Me.TxtSlNoFrom.Name = "TxtSlNoFrom"
        Me.TxtSlNoFrom.Size = New System.Drawing.Size(74, 23)
        Me.TxtSlNoFrom.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Sl No From"
        '
        'CmbBeforeImport
        '
        Me.CmbBeforeImport.FormattingEnabled = True
        Me.CmbBeforeImport.Items.AddRange(New Object() {"Append at Bottom", "Insert After SlNo"})
        Me.CmbBeforeImport.Location = New System.Drawing.Point(583, 313)
        Me.CmbBeforeImport.Name = "CmbBeforeImport"
        Me.CmbBeforeImport.Size = New System.Drawing.Size(174, 24)
        Me.CmbBeforeImport.TabIndex = 10
        Me.CmbBeforeImport.Text = "Append at Bottom"
        '
        'TxtImport1stSlNo
        '
        Me.TxtImport1stSlNo.Enabled = False
        Me.TxtImport1stSlNo.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImport1stSlNo.Location = New System.Drawing.Point(698, 340)
        Me.TxtImport1stSlNo.Name = "TxtImport1stSlNo"
        Me.TxtImport1stSlNo.Size = New System.Drawing.Size(59, 23)
        Me.TxtImport1stSlNo.TabIndex = 11
        '
        'BtnImport1
        '
        Me.BtnImport1.Enabled = False
        Me.BtnImport1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImport1.Location = New System.Drawing.Point(170, 118)
        Me.BtnImport1.Name = "BtnImport1"
        Me.BtnImport1.Size = New System.Drawing.Size(122, 30)
        Me.BtnImport1.TabIndex = 12
        Me.BtnImport1.Text = "Start Import"
        Me.BtnImport1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(433, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 18)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Search Data"
        '
        'TextBox6
        '
        Me.TextBox6.Enabled = False
        Me.TextBox6.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(656, 29)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(74, 23)
        Me.TextBox6.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(605, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 16)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Part No"
        '
        'TextBox7
        '
        Me.TextBox7.Enabled = False
        Me.TextBox7.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(512, 29)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(74, 23)
        Me.TextBox7.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(470, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Ac No"
        '
        'TextBox8
        '
        Me.TextBox8.Enabled = False
        Me.TextBox8.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(796, 27)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(74, 23)
        Me.TextBox8.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(736, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Ac List No"
        '
        'TextBox9
        '
        Me.TextBox9.Enabled = False
        Me.TextBox9.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(542, 58)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(188, 29)
        Me.TextBox9.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(470, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 16)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Voter Name"
        '
        'TextBox10
        '
        Me.TextBox10.Enabled = False
        Me.TextBox10.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.Location = New System.Drawing.Point(739, 58)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(131, 29)
        Me.TextBox10.TabIndex = 22
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(795, 93)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 30)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "Search"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ChkFontOdia
        '
        Me.ChkFontOdia.AutoSize = True
        Me.ChkFontOdia.Location = New System.Drawing.Point(12, 171)
        Me.ChkFontOdia.Name = "ChkFontOdia"
        Me.ChkFontOdia.Size = New System.Drawing.Size(50, 20)
        Me.ChkFontOdia.TabIndex = 24
        Me.ChkFontOdia.Text = "Odia"
        Me.ChkFontOdia.UseVisualStyleBackColor = True
        '
        'ChkExcept
        '
        Me.ChkExcept.AutoSize = True
        Me.ChkExcept.Location = New System.Drawing.Point(12, 246)
        Me.ChkExcept.Name = "ChkExcept"
        Me.ChkExcept.Size = New System.Drawing.Size(62, 20)
        Me.ChkExcept.TabIndex = 25
        Me.ChkExcept.Text = "Except"
        Me.ChkExcept.UseVisualStyleBackColor = True
        '
        'ChkFontEnglish
        '
        Me.ChkFontEnglish.AutoSize = True
        Me.ChkFontEnglish.Checked = True
        Me.ChkFontEnglish.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkFontEnglish.Location = New System.Drawing.Point(12, 197)
        Me.ChkFontEnglish.Name = "ChkFontEnglish"
        Me.ChkFontEnglish.Size = New System.Drawing.Size(61, 20)
        Me.ChkFontEnglish.TabIndex = 26
        Me.ChkFontEnglish.Text = "English"
        Me.ChkFontEnglish.UseVisualStyleBackColor = True
        '
        'TxtAcNoPaste
        '
        Me.TxtAcNoPaste.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAcNoPaste.Location = New System.Drawing.Point(93, 171)
        Me.TxtAcNoPaste.Multiline = True
        Me.TxtAcNoPaste.Name = "TxtAcNoPaste"
        Me.TxtAcNoPaste.Size = New System.Drawing.Size(774, 136)
        Me.TxtAcNoPaste.TabIndex = 2
        '
        'TxtExcept
        '
        Me.TxtExcept.Enabled = False
        Me.TxtExcept.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtExcept.Location = New System.Drawing.Point(580, 171)
        Me.TxtExcept.Multiline = True
        Me.TxtExcept.Name = "TxtExcept"
        Me.TxtExcept.Size = New System.Drawing.Size(287, 136)
        Me.TxtExcept.TabIndex = 28
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(90, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(169, 18)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Ac_Sl No Paste or Type Here"
        '
        'LblExcept
        '
        Me.LblExcept.AutoSize = True
        Me.LblExcept.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblExcept.Location = New System.Drawing.Point(653, 152)
        Me.LblExcept.Name = "LblExcept"
        Me.LblExcept.Size = New System.Drawing.Size(145, 18)
        Me.LblExcept.TabIndex = 30
        Me.LblExcept.Text = "Import(Except Ac_Sl No)"
        Me.LblExcept.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"AllData", "Normal", "Delete"})
        Me.ComboBox2.Location = New System.Drawing.Point(12, 327)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(109, 24)
        Me.ComboBox2.TabIndex = 31
        Me.ComboBox2.Text = "All Data"
        '
        'BtnImport2
        '
        Me.BtnImport2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImport2.Location = New System.Drawing.Point(763, 313)
        Me.BtnImport2.Name = "BtnImport2"
        Me.BtnImport2.Size = New System.Drawing.Size(104, 34)
        Me.BtnImport2.TabIndex = 3
        Me.BtnImport2.Text = "Start Import"
        Me.BtnImport2.UseVisualStyleBackColor = True
        '
        'BtnImport3
        '
        Me.BtnImport3.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImport3.Location = New System.Drawing.Point(127, 327)
        Me.BtnImport3.Name = "BtnImport3"
        Me.BtnImport3.Size = New System.Drawing.Size(85, 30)
        Me.BtnImport3.TabIndex = 4
        Me.BtnImport3.Text = "Start Import"
        Me.BtnImport3.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(218, 327)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(59, 30)
        Me.BtnCancel.TabIndex = 34
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(283, 327)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(59, 30)
        Me.Button6.TabIndex = 35
        Me.Button6.Text = "Refresh"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(348, 335)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 16)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Change"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(399, 328)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(50, 30)
        Me.Button7.TabIndex = 37
        Me.Button7.Text = "Sl No"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(455, 328)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(59, 30)
        Me.Button8.TabIndex = 38
        Me.Button8.Text = "Ac Sl No"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'LblTotalGridData
        '
        Me.LblTotalGridData.AutoSize = True
        Me.LblTotalGridData.Location = New System.Drawing.Point(520, 335)
        Me.LblTotalGridData.Name = "LblTotalGridData"
        Me.LblTotalGridData.Size = New System.Drawing.Size(41, 16)
        Me.LblTotalGridData.TabIndex = 39
        Me.LblTotalGridData.Text = "Total ="
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.AllowUserToResizeColumns = False
        Me.Dgv1.AllowUserToResizeRows = False
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv1.Location = New System.Drawing.Point(12, 364)
        Me.Dgv1.MultiSelect = False
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.RowHeadersVisible = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dgv1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv1.RowTemplate.Height = 26
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1.Size = New System.Drawing.Size(855, 257)
        Me.Dgv1.TabIndex = 93
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'FrmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(882, 633)
        Me.Controls.Add(Me.TxtAcNoPaste)
        Me.Controls.Add(Me.Dgv1)
        Me.Controls.Add(Me.LblTotalGridData)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnImport3)
        Me.Controls.Add(Me.BtnImport2)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.LblExcept)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtExcept)
        Me.Controls.Add(Me.ChkFontEnglish)
        Me.Controls.Add(Me.ChkExcept)
        Me.Controls.Add(Me.ChkFontOdia)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnImport1)
        Me.Controls.Add(Me.TxtImport1stSlNo)
        Me.Controls.Add(Me.CmbBeforeImport)
        Me.Controls.Add(Me.TxtSlNoUpto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtSlNoFrom)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtAcNo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblAreaID)
        Me.Controls.Add(Me.TxtAreaName)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmImport"
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtAreaName As TextBox
    Friend WithEvents LblAreaID As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtAcNo As TextBox
    Friend WithEvents TxtPartNo As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtSlNoUpto As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtSlNoFrom As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CmbBeforeImport As ComboBox
    Friend WithEvents TxtImport1stSlNo As TextBox
    Friend WithEvents BtnImport1 As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents ChkFontOdia As CheckBox
    Friend WithEvents ChkExcept As CheckBox
    Friend WithEvents ChkFontEnglish As CheckBox
    Friend WithEvents TxtAcNoPaste As TextBox
    Friend WithEvents TxtExcept As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents LblExcept As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents BtnImport2 As Button
    Friend WithEvents BtnImport3 As Button
    Friend WithEvents BtnCancel As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents LblTotalGridData As Label
    Friend WithEvents Dgv1 As DataGridView
    Friend WithEvents NotifyIcon1 As NotifyIcon
End Class
