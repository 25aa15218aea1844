<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmArea
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ChkAuto = New System.Windows.Forms.CheckBox()
        Me.ChkOnebyOne = New System.Windows.Forms.CheckBox()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.TxtAutoWard = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtAreaID = New System.Windows.Forms.TextBox()
        Me.TxtAreaNm = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtAcName = New System.Windows.Forms.TextBox()
        Me.TxtAcNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtZillaParsad = New System.Windows.Forms.TextBox()
        Me.TxtDistrict = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtSubdiv = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtPs = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtBlock = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtBlockEng = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtGpEng = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtGp = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtWardNo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtWardNm = New System.Windows.Forms.TextBox()
        Me.TxtBoothNm = New System.Windows.Forms.TextBox()
        Me.TxtBoothNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtLocation = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnCopy2All = New System.Windows.Forms.Button()
        Me.LblPath = New System.Windows.Forms.Label()
        Me.LblEditAndNew = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(119, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(190, 16)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "----------------------[ ]---------------------"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label4.Location = New System.Drawing.Point(49, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(343, 24)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Voterlist - Odisha - Panchayat - 2025"
        '
        'ChkAuto
        '
        Me.ChkAuto.AutoSize = True
        Me.ChkAuto.Checked = True
        Me.ChkAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAuto.Location = New System.Drawing.Point(38, 68)
        Me.ChkAuto.Name = "ChkAuto"
        Me.ChkAuto.Size = New System.Drawing.Size(115, 20)
        Me.ChkAuto.TabIndex = 34
        Me.ChkAuto.Text = "Create Auto Ward"
        Me.ChkAuto.UseVisualStyleBackColor = True
        '
        'ChkOnebyOne
        '
        Me.ChkOnebyOne.AutoSize = True
        Me.ChkOnebyOne.Location = New System.Drawing.Point(280, 68)
        Me.ChkOnebyOne.Name = "ChkOnebyOne"
        Me.ChkOnebyOne.Size = New System.Drawing.Size(146, 20)
        Me.ChkOnebyOne.TabIndex = 36
        Me.ChkOnebyOne.Text = "Create one by one ward"
        Me.ChkOnebyOne.UseVisualStyleBackColor = True
        Me.ChkOnebyOne.Visible = False
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(352, 490)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(75, 31)
        Me.BtnAdd.TabIndex = 31
        Me.BtnAdd.Text = "Add"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'TxtAutoWard
        '
        Me.TxtAutoWard.Location = New System.Drawing.Point(160, 68)
        Me.TxtAutoWard.Name = "TxtAutoWard"
        Me.TxtAutoWard.Size = New System.Drawing.Size(38, 20)
        Me.TxtAutoWard.TabIndex = 35
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Areai ID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 141)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "ACNo, Name"
        '
        'TxtAreaID
        '
        Me.TxtAreaID.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAreaID.Location = New System.Drawing.Point(78, 106)
        Me.TxtAreaID.Name = "TxtAreaID"
        Me.TxtAreaID.Size = New System.Drawing.Size(39, 26)
        Me.TxtAreaID.TabIndex = 1
        '
        'TxtAreaNm
        '
        Me.TxtAreaNm.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAreaNm.Location = New System.Drawing.Point(177, 107)
        Me.TxtAreaNm.Name = "TxtAreaNm"
        Me.TxtAreaNm.Size = New System.Drawing.Size(250, 26)
        Me.TxtAreaNm.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(117, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Area Name"
        '
        'TxtAcName
        '
        Me.TxtAcName.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAcName.Location = New System.Drawing.Point(137, 135)
        Me.TxtAcName.Name = "TxtAcName"
        Me.TxtAcName.Size = New System.Drawing.Size(290, 29)
        Me.TxtAcName.TabIndex = 6
        '
        'TxtAcNo
        '
        Me.TxtAcNo.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAcNo.Location = New System.Drawing.Point(92, 137)
        Me.TxtAcNo.Name = "TxtAcNo"
        Me.TxtAcNo.Size = New System.Drawing.Size(39, 26)
        Me.TxtAcNo.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Zilla Parisada"
        '
        'TxtZillaParsad
        '
        Me.TxtZillaParsad.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtZillaParsad.Location = New System.Drawing.Point(102, 167)
        Me.TxtZillaParsad.Name = "TxtZillaParsad"
        Me.TxtZillaParsad.Size = New System.Drawing.Size(325, 29)
        Me.TxtZillaParsad.TabIndex = 8
        '
        'TxtDistrict
        '
        Me.TxtDistrict.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDistrict.Location = New System.Drawing.Point(77, 202)
        Me.TxtDistrict.Name = "TxtDistrict"
        Me.TxtDistrict.Size = New System.Drawing.Size(350, 29)
        Me.TxtDistrict.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 207)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "District"
        '
        'TxtSubdiv
        '
        Me.TxtSubdiv.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSubdiv.Location = New System.Drawing.Point(92, 237)
        Me.TxtSubdiv.Name = "TxtSubdiv"
        Me.TxtSubdiv.Size = New System.Drawing.Size(157, 29)
        Me.TxtSubdiv.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 242)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Subdivision"
        '
        'TxtPs
        '
        Me.TxtPs.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPs.Location = New System.Drawing.Point(282, 237)
        Me.TxtPs.Name = "TxtPs"
        Me.TxtPs.Size = New System.Drawing.Size(145, 29)
        Me.TxtPs.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(257, 242)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 16)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "PS"
        '
        'TxtBlock
        '
        Me.TxtBlock.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBlock.Location = New System.Drawing.Point(65, 272)
        Me.TxtBlock.Name = "TxtBlock"
        Me.TxtBlock.Size = New System.Drawing.Size(184, 29)
        Me.TxtBlock.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 277)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 16)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Block"
        '
        'TxtBlockEng
        '
        Me.TxtBlockEng.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBlockEng.Location = New System.Drawing.Point(282, 272)
        Me.TxtBlockEng.Name = "TxtBlockEng"
        Me.TxtBlockEng.Size = New System.Drawing.Size(145, 26)
        Me.TxtBlockEng.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(255, 277)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Eng"
        '
        'TxtGpEng
        '
        Me.TxtGpEng.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGpEng.Location = New System.Drawing.Point(282, 306)
        Me.TxtGpEng.Name = "TxtGpEng"
        Me.TxtGpEng.Size = New System.Drawing.Size(145, 26)
        Me.TxtGpEng.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(255, 312)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 16)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Eng"
        '
        'TxtGp
        '
        Me.TxtGp.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGp.Location = New System.Drawing.Point(91, 307)
        Me.TxtGp.Name = "TxtGp"
        Me.TxtGp.Size = New System.Drawing.Size(158, 29)
        Me.TxtGp.TabIndex = 20
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(25, 312)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 16)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Panchayat"
        '
        'TxtWardNo
        '
        Me.TxtWardNo.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtWardNo.Location = New System.Drawing.Point(77, 342)
        Me.TxtWardNo.Name = "TxtWardNo"
        Me.TxtWardNo.Size = New System.Drawing.Size(52, 29)
        Me.TxtWardNo.TabIndex = 24
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(25, 347)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 16)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Ward No"
        '
        'TxtWardNm
        '
        Me.TxtWardNm.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtWardNm.Location = New System.Drawing.Point(137, 341)
        Me.TxtWardNm.Name = "TxtWardNm"
        Me.TxtWardNm.Size = New System.Drawing.Size(290, 29)
        Me.TxtWardNm.TabIndex = 25
        '
        'TxtBoothNm
        '
        Me.TxtBoothNm.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBoothNm.Location = New System.Drawing.Point(137, 376)
        Me.TxtBoothNm.Name = "TxtBoothNm"
        Me.TxtBoothNm.Size = New System.Drawing.Size(290, 29)
        Me.TxtBoothNm.TabIndex = 28
        '
        'TxtBoothNo
        '
        Me.TxtBoothNo.Font = New System.Drawing.Font("AkrutiOriChandra-99", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBoothNo.Location = New System.Drawing.Point(77, 377)
        Me.TxtBoothNo.Name = "TxtBoothNo"
        Me.TxtBoothNo.Size = New System.Drawing.Size(52, 29)
        Me.TxtBoothNo.TabIndex = 27
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(25, 382)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 16)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Booth No"
        '
        'TxtLocation
        '
        Me.TxtLocation.Font = New System.Drawing.Font("AkrutiOriChandra-99", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLocation.Location = New System.Drawing.Point(77, 411)
        Me.TxtLocation.Multiline = True
        Me.TxtLocation.Name = "TxtLocation"
        Me.TxtLocation.Size = New System.Drawing.Size(350, 73)
        Me.TxtLocation.TabIndex = 30
        Me.TxtLocation.Text = "."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(25, 417)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 16)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Location"
        '
        'BtnEdit
        '
        Me.BtnEdit.Location = New System.Drawing.Point(271, 490)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(75, 31)
        Me.BtnEdit.TabIndex = 32
        Me.BtnEdit.Text = "Edit"
        Me.BtnEdit.UseVisualStyleBackColor = True
        '
        'BtnCopy2All
        '
        Me.BtnCopy2All.Location = New System.Drawing.Point(77, 490)
        Me.BtnCopy2All.Name = "BtnCopy2All"
        Me.BtnCopy2All.Size = New System.Drawing.Size(134, 31)
        Me.BtnCopy2All.TabIndex = 33
        Me.BtnCopy2All.Text = "Copy to All Ward"
        Me.BtnCopy2All.UseVisualStyleBackColor = True
        '
        'LblPath
        '
        Me.LblPath.AutoSize = True
        Me.LblPath.Location = New System.Drawing.Point(12, 490)
        Me.LblPath.Name = "LblPath"
        Me.LblPath.Size = New System.Drawing.Size(51, 16)
        Me.LblPath.TabIndex = 39
        Me.LblPath.Text = "Location"
        Me.LblPath.Visible = False
        '
        'LblEditAndNew
        '
        Me.LblEditAndNew.AutoSize = True
        Me.LblEditAndNew.Location = New System.Drawing.Point(346, 49)
        Me.LblEditAndNew.Name = "LblEditAndNew"
        Me.LblEditAndNew.Size = New System.Drawing.Size(54, 16)
        Me.LblEditAndNew.TabIndex = 40
        Me.LblEditAndNew.Text = "Edit & New"
        Me.LblEditAndNew.Visible = False
        '
        'FrmArea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(453, 525)
        Me.Controls.Add(Me.LblEditAndNew)
        Me.Controls.Add(Me.LblPath)
        Me.Controls.Add(Me.BtnCopy2All)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.TxtLocation)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtBoothNm)
        Me.Controls.Add(Me.TxtBoothNo)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TxtWardNm)
        Me.Controls.Add(Me.TxtWardNo)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtGpEng)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtGp)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtBlockEng)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtBlock)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtPs)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtSubdiv)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtDistrict)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtZillaParsad)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtAcName)
        Me.Controls.Add(Me.TxtAcNo)
        Me.Controls.Add(Me.TxtAreaNm)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtAreaID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtAutoWard)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.ChkOnebyOne)
        Me.Controls.Add(Me.ChkAuto)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmArea"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmArea"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ChkAuto As CheckBox
    Friend WithEvents ChkOnebyOne As CheckBox
    Friend WithEvents BtnAdd As Button
    Friend WithEvents TxtAutoWard As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtAreaID As TextBox
    Friend WithEvents TxtAreaNm As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtAcName As TextBox
    Friend WithEvents TxtAcNo As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtZillaParsad As TextBox
    Friend WithEvents TxtDistrict As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtSubdiv As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtPs As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtBlock As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TxtBlockEng As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtGpEng As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TxtGp As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents TxtWardNo As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TxtWardNm As TextBox
    Friend WithEvents TxtBoothNm As TextBox
    Friend WithEvents TxtBoothNo As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TxtLocation As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents BtnEdit As Button
    Friend WithEvents BtnCopy2All As Button
    Friend WithEvents LblPath As Label
    Friend WithEvents LblEditAndNew As Label
End Class
