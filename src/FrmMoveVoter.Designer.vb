<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMoveVoter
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
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbAreaName1 = New System.Windows.Forms.ComboBox()
        Me.BtnStartMark = New System.Windows.Forms.Button()
        Me.TxtPanchayat1 = New System.Windows.Forms.TextBox()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.BtnEndMark = New System.Windows.Forms.Button()
        Me.BtnClearSelect = New System.Windows.Forms.Button()
        Me.TxtWardNo1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnGotoAcListNo1 = New System.Windows.Forms.Button()
        Me.BtnGotSlNo1 = New System.Windows.Forms.Button()
        Me.BtnGotoAcListNo2 = New System.Windows.Forms.Button()
        Me.BtnGotoSlno2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtWardNo2 = New System.Windows.Forms.TextBox()
        Me.BtnMove = New System.Windows.Forms.Button()
        Me.Dgv2 = New System.Windows.Forms.DataGridView()
        Me.TxtPanchayat2 = New System.Windows.Forms.TextBox()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.CmbAreaName2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbSelectCategory = New System.Windows.Forms.ComboBox()
        Me.LblAreaId1 = New System.Windows.Forms.Label()
        Me.LblAreaId2 = New System.Windows.Forms.Label()
        Me.LblStartIndex = New System.Windows.Forms.Label()
        Me.LblTotalMoveData = New System.Windows.Forms.Label()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "From Area"
        '
        'CmbAreaName1
        '
        Me.CmbAreaName1.DropDownHeight = 90
        Me.CmbAreaName1.FormattingEnabled = True
        Me.CmbAreaName1.IntegralHeight = False
        Me.CmbAreaName1.Location = New System.Drawing.Point(86, 19)
        Me.CmbAreaName1.Name = "CmbAreaName1"
        Me.CmbAreaName1.Size = New System.Drawing.Size(295, 24)
        Me.CmbAreaName1.TabIndex = 1
        '
        'BtnStartMark
        '
        Me.BtnStartMark.Location = New System.Drawing.Point(387, 19)
        Me.BtnStartMark.Name = "BtnStartMark"
        Me.BtnStartMark.Size = New System.Drawing.Size(75, 27)
        Me.BtnStartMark.TabIndex = 2
        Me.BtnStartMark.Text = "Start Mark"
        Me.BtnStartMark.UseVisualStyleBackColor = True
        '
        'TxtPanchayat1
        '
        Me.TxtPanchayat1.Enabled = False
        Me.TxtPanchayat1.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPanchayat1.Location = New System.Drawing.Point(12, 49)
        Me.TxtPanchayat1.Name = "TxtPanchayat1"
        Me.TxtPanchayat1.Size = New System.Drawing.Size(393, 27)
        Me.TxtPanchayat1.TabIndex = 3
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.AllowUserToResizeColumns = False
        Me.Dgv1.AllowUserToResizeRows = False
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv1.Location = New System.Drawing.Point(12, 83)
        Me.Dgv1.MultiSelect = False
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.RowHeadersWidth = 10
        Me.Dgv1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle1.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dgv1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv1.RowTemplate.Height = 26
        Me.Dgv1.Size = New System.Drawing.Size(664, 169)
        Me.Dgv1.TabIndex = 4
        '
        'BtnEndMark
        '
        Me.BtnEndMark.Enabled = False
        Me.BtnEndMark.Location = New System.Drawing.Point(486, 19)
        Me.BtnEndMark.Name = "BtnEndMark"
        Me.BtnEndMark.Size = New System.Drawing.Size(75, 27)
        Me.BtnEndMark.TabIndex = 5
        Me.BtnEndMark.Text = "End Mark"
        Me.BtnEndMark.UseVisualStyleBackColor = True
        '
        'BtnClearSelect
        '
        Me.BtnClearSelect.Enabled = False
        Me.BtnClearSelect.Location = New System.Drawing.Point(580, 20)
        Me.BtnClearSelect.Name = "BtnClearSelect"
        Me.BtnClearSelect.Size = New System.Drawing.Size(95, 27)
        Me.BtnClearSelect.TabIndex = 6
        Me.BtnClearSelect.Text = "Clear Selection"
        Me.BtnClearSelect.UseVisualStyleBackColor = True
        '
        'TxtWardNo1
        '
        Me.TxtWardNo1.Enabled = False
        Me.TxtWardNo1.Location = New System.Drawing.Point(468, 49)
        Me.TxtWardNo1.Name = "TxtWardNo1"
        Me.TxtWardNo1.Size = New System.Drawing.Size(48, 20)
        Me.TxtWardNo1.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(411, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Ward No"
        '
        'BtnGotoAcListNo1
        '
        Me.BtnGotoAcListNo1.Location = New System.Drawing.Point(601, 49)
        Me.BtnGotoAcListNo1.Name = "BtnGotoAcListNo1"
        Me.BtnGotoAcListNo1.Size = New System.Drawing.Size(75, 27)
        Me.BtnGotoAcListNo1.TabIndex = 10
        Me.BtnGotoAcListNo1.Text = "AcList No"
        Me.BtnGotoAcListNo1.UseVisualStyleBackColor = True
        '
        'BtnGotSlNo1
        '
        Me.BtnGotSlNo1.Location = New System.Drawing.Point(520, 49)
        Me.BtnGotSlNo1.Name = "BtnGotSlNo1"
        Me.BtnGotSlNo1.Size = New System.Drawing.Size(75, 27)
        Me.BtnGotSlNo1.TabIndex = 9
        Me.BtnGotSlNo1.Text = "Go to Sl No."
        Me.BtnGotSlNo1.UseVisualStyleBackColor = True
        '
        'BtnGotoAcListNo2
        '
        Me.BtnGotoAcListNo2.Location = New System.Drawing.Point(601, 290)
        Me.BtnGotoAcListNo2.Name = "BtnGotoAcListNo2"
        Me.BtnGotoAcListNo2.Size = New System.Drawing.Size(75, 27)
        Me.BtnGotoAcListNo2.TabIndex = 21
        Me.BtnGotoAcListNo2.Text = "AcList No"
        Me.BtnGotoAcListNo2.UseVisualStyleBackColor = True
        '
        'BtnGotoSlno2
        '
        Me.BtnGotoSlno2.Location = New System.Drawing.Point(522, 289)
        Me.BtnGotoSlno2.Name = "BtnGotoSlno2"
        Me.BtnGotoSlno2.Size = New System.Drawing.Size(75, 27)
        Me.BtnGotoSlno2.TabIndex = 20
        Me.BtnGotoSlno2.Text = "Go to Sl No."
        Me.BtnGotoSlno2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(411, 292)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Ward No"
        '
        'TxtWardNo2
        '
        Me.TxtWardNo2.Enabled = False
        Me.TxtWardNo2.Location = New System.Drawing.Point(468, 290)
        Me.TxtWardNo2.Name = "TxtWardNo2"
        Me.TxtWardNo2.Size = New System.Drawing.Size(48, 20)
        Me.TxtWardNo2.TabIndex = 18
        '
        'BtnMove
        '
        Me.BtnMove.Enabled = False
        Me.BtnMove.Location = New System.Drawing.Point(612, 260)
        Me.BtnMove.Name = "BtnMove"
        Me.BtnMove.Size = New System.Drawing.Size(63, 27)
        Me.BtnMove.TabIndex = 17
        Me.BtnMove.Text = "Move"
        Me.BtnMove.UseVisualStyleBackColor = True
        '
        'Dgv2
        '
        Me.Dgv2.AllowUserToAddRows = False
        Me.Dgv2.AllowUserToDeleteRows = False
        Me.Dgv2.AllowUserToOrderColumns = True
        Me.Dgv2.AllowUserToResizeColumns = False
        Me.Dgv2.AllowUserToResizeRows = False
        Me.Dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv2.Location = New System.Drawing.Point(12, 323)
        Me.Dgv2.MultiSelect = False
        Me.Dgv2.Name = "Dgv2"
        Me.Dgv2.RowHeadersWidth = 10
        Me.Dgv2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle2.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dgv2.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.Dgv2.RowTemplate.Height = 26
        Me.Dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv2.Size = New System.Drawing.Size(664, 162)
        Me.Dgv2.TabIndex = 15
        '
        'TxtPanchayat2
        '
        Me.TxtPanchayat2.Enabled = False
        Me.TxtPanchayat2.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPanchayat2.Location = New System.Drawing.Point(12, 289)
        Me.TxtPanchayat2.Name = "TxtPanchayat2"
        Me.TxtPanchayat2.Size = New System.Drawing.Size(393, 27)
        Me.TxtPanchayat2.TabIndex = 14
        '
        'BtnNew
        '
        Me.BtnNew.Enabled = False
        Me.BtnNew.Location = New System.Drawing.Point(387, 259)
        Me.BtnNew.Name = "BtnNew"
        Me.BtnNew.Size = New System.Drawing.Size(42, 27)
        Me.BtnNew.TabIndex = 13
        Me.BtnNew.Text = "New"
        Me.BtnNew.UseVisualStyleBackColor = True
        '
        'CmbAreaName2
        '
        Me.CmbAreaName2.DropDownHeight = 90
        Me.CmbAreaName2.FormattingEnabled = True
        Me.CmbAreaName2.IntegralHeight = False
        Me.CmbAreaName2.Location = New System.Drawing.Point(86, 259)
        Me.CmbAreaName2.Name = "CmbAreaName2"
        Me.CmbAreaName2.Size = New System.Drawing.Size(295, 24)
        Me.CmbAreaName2.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 262)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Move to Area"
        '
        'CmbSelectCategory
        '
        Me.CmbSelectCategory.FormattingEnabled = True
        Me.CmbSelectCategory.Items.AddRange(New Object() {"Insert After End", "Insert Before Begin", "Insert After Selection"})
        Me.CmbSelectCategory.Location = New System.Drawing.Point(435, 258)
        Me.CmbSelectCategory.Name = "CmbSelectCategory"
        Me.CmbSelectCategory.Size = New System.Drawing.Size(173, 24)
        Me.CmbSelectCategory.TabIndex = 22
        Me.CmbSelectCategory.Text = "Insert After Selection"
        '
        'LblAreaId1
        '
        Me.LblAreaId1.AutoSize = True
        Me.LblAreaId1.Location = New System.Drawing.Point(12, 6)
        Me.LblAreaId1.Name = "LblAreaId1"
        Me.LblAreaId1.Size = New System.Drawing.Size(14, 16)
        Me.LblAreaId1.TabIndex = 23
        Me.LblAreaId1.Text = "0"
        Me.LblAreaId1.Visible = False
        '
        'LblAreaId2
        '
        Me.LblAreaId2.AutoSize = True
        Me.LblAreaId2.Location = New System.Drawing.Point(7, 255)
        Me.LblAreaId2.Name = "LblAreaId2"
        Me.LblAreaId2.Size = New System.Drawing.Size(14, 16)
        Me.LblAreaId2.TabIndex = 24
        Me.LblAreaId2.Text = "0"
        Me.LblAreaId2.Visible = False
        '
        'LblStartIndex
        '
        Me.LblStartIndex.AutoSize = True
        Me.LblStartIndex.Location = New System.Drawing.Point(465, 0)
        Me.LblStartIndex.Name = "LblStartIndex"
        Me.LblStartIndex.Size = New System.Drawing.Size(58, 16)
        Me.LblStartIndex.TabIndex = 25
        Me.LblStartIndex.Text = "From Area"
        Me.LblStartIndex.Visible = False
        '
        'LblTotalMoveData
        '
        Me.LblTotalMoveData.AutoSize = True
        Me.LblTotalMoveData.Location = New System.Drawing.Point(7, 270)
        Me.LblTotalMoveData.Name = "LblTotalMoveData"
        Me.LblTotalMoveData.Size = New System.Drawing.Size(58, 16)
        Me.LblTotalMoveData.TabIndex = 26
        Me.LblTotalMoveData.Text = "From Area"
        Me.LblTotalMoveData.Visible = False
        '
        'FrmMoveVoter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 497)
        Me.Controls.Add(Me.LblTotalMoveData)
        Me.Controls.Add(Me.LblStartIndex)
        Me.Controls.Add(Me.LblAreaId2)
        Me.Controls.Add(Me.LblAreaId1)
        Me.Controls.Add(Me.CmbSelectCategory)
        Me.Controls.Add(Me.BtnGotoAcListNo2)
        Me.Controls.Add(Me.BtnGotoSlno2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtWardNo2)
        Me.Controls.Add(Me.BtnMove)
        Me.Controls.Add(Me.Dgv2)
        Me.Controls.Add(Me.TxtPanchayat2)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.CmbAreaName2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnGotoAcListNo1)
        Me.Controls.Add(Me.BtnGotSlNo1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtWardNo1)
        Me.Controls.Add(Me.BtnClearSelect)
        Me.Controls.Add(Me.BtnEndMark)
        Me.Controls.Add(Me.Dgv1)
        Me.Controls.Add(Me.TxtPanchayat1)
        Me.Controls.Add(Me.BtnStartMark)
        Me.Controls.Add(Me.CmbAreaName1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMoveVoter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmMoveVoter"
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents CmbAreaName1 As ComboBox
    Friend WithEvents BtnStartMark As Button
    Friend WithEvents TxtPanchayat1 As TextBox
    Friend WithEvents Dgv1 As DataGridView
    Friend WithEvents BtnEndMark As Button
    Friend WithEvents BtnClearSelect As Button
    Friend WithEvents TxtWardNo1 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents BtnGotoAcListNo1 As Button
    Friend WithEvents BtnGotSlNo1 As Button
    Friend WithEvents BtnGotoAcListNo2 As Button
    Friend WithEvents BtnGotoSlno2 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtWardNo2 As TextBox
    Friend WithEvents BtnMove As Button
    Friend WithEvents Dgv2 As DataGridView
    Friend WithEvents TxtPanchayat2 As TextBox
    Friend WithEvents BtnNew As Button
    Friend WithEvents CmbAreaName2 As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CmbSelectCategory As ComboBox
    Friend WithEvents LblAreaId1 As Label
    Friend WithEvents LblAreaId2 As Label
    Friend WithEvents LblStartIndex As Label
    Friend WithEvents LblTotalMoveData As Label
End Class
