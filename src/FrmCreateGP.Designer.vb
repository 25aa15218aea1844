<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreateGP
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
        Me.CmbDistrict = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbBlock = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbGP = New System.Windows.Forms.ComboBox()
        Me.BtnDistrict = New System.Windows.Forms.Button()
        Me.BtnBlock = New System.Windows.Forms.Button()
        Me.BtnGP = New System.Windows.Forms.Button()
        Me.BtnChangeSource = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblLoad = New System.Windows.Forms.Label()
        Me.btn_Import = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CmbDistrict
        '
        Me.CmbDistrict.FormattingEnabled = True
        Me.CmbDistrict.Location = New System.Drawing.Point(108, 57)
        Me.CmbDistrict.Name = "CmbDistrict"
        Me.CmbDistrict.Size = New System.Drawing.Size(187, 24)
        Me.CmbDistrict.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Select District"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Select Block"
        '
        'CmbBlock
        '
        Me.CmbBlock.FormattingEnabled = True
        Me.CmbBlock.Location = New System.Drawing.Point(108, 87)
        Me.CmbBlock.Name = "CmbBlock"
        Me.CmbBlock.Size = New System.Drawing.Size(187, 24)
        Me.CmbBlock.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 124)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Select Panchayat"
        '
        'CmbGP
        '
        Me.CmbGP.FormattingEnabled = True
        Me.CmbGP.Location = New System.Drawing.Point(108, 121)
        Me.CmbGP.Name = "CmbGP"
        Me.CmbGP.Size = New System.Drawing.Size(187, 24)
        Me.CmbGP.TabIndex = 4
        '
        'BtnDistrict
        '
        Me.BtnDistrict.Location = New System.Drawing.Point(301, 58)
        Me.BtnDistrict.Name = "BtnDistrict"
        Me.BtnDistrict.Size = New System.Drawing.Size(53, 27)
        Me.BtnDistrict.TabIndex = 1
        Me.BtnDistrict.Text = "New"
        Me.BtnDistrict.UseVisualStyleBackColor = True
        '
        'BtnBlock
        '
        Me.BtnBlock.Location = New System.Drawing.Point(301, 89)
        Me.BtnBlock.Name = "BtnBlock"
        Me.BtnBlock.Size = New System.Drawing.Size(53, 27)
        Me.BtnBlock.TabIndex = 3
        Me.BtnBlock.Text = "New"
        Me.BtnBlock.UseVisualStyleBackColor = True
        '
        'BtnGP
        '
        Me.BtnGP.Location = New System.Drawing.Point(301, 122)
        Me.BtnGP.Name = "BtnGP"
        Me.BtnGP.Size = New System.Drawing.Size(53, 27)
        Me.BtnGP.TabIndex = 5
        Me.BtnGP.Text = "New"
        Me.BtnGP.UseVisualStyleBackColor = True
        '
        'BtnChangeSource
        '
        Me.BtnChangeSource.Location = New System.Drawing.Point(221, 151)
        Me.BtnChangeSource.Name = "BtnChangeSource"
        Me.BtnChangeSource.Size = New System.Drawing.Size(133, 33)
        Me.BtnChangeSource.TabIndex = 6
        Me.BtnChangeSource.Text = "Change Data Source"
        Me.BtnChangeSource.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label4.Location = New System.Drawing.Point(21, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(343, 24)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Voterlist - Odisha - Panchayat - 2025"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(91, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(190, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "----------------------[ ]---------------------"
        '
        'LblLoad
        '
        Me.LblLoad.AutoSize = True
        Me.LblLoad.Location = New System.Drawing.Point(12, 168)
        Me.LblLoad.Name = "LblLoad"
        Me.LblLoad.Size = New System.Drawing.Size(31, 16)
        Me.LblLoad.TabIndex = 10
        Me.LblLoad.Text = "Load"
        Me.LblLoad.Visible = False
        '
        'btn_Import
        '
        Me.btn_Import.Location = New System.Drawing.Point(108, 151)
        Me.btn_Import.Name = "btn_Import"
        Me.btn_Import.Size = New System.Drawing.Size(107, 33)
        Me.btn_Import.TabIndex = 13
        Me.btn_Import.Text = "Import DB"
        Me.btn_Import.UseVisualStyleBackColor = True
        '
        'FrmCreateGP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 204)
        Me.Controls.Add(Me.btn_Import)
        Me.Controls.Add(Me.LblLoad)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnChangeSource)
        Me.Controls.Add(Me.BtnGP)
        Me.Controls.Add(Me.BtnBlock)
        Me.Controls.Add(Me.BtnDistrict)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbGP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbBlock)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbDistrict)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCreateGP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmCreateGP"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CmbDistrict As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CmbBlock As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CmbGP As ComboBox
    Friend WithEvents BtnDistrict As Button
    Friend WithEvents BtnBlock As Button
    Friend WithEvents BtnGP As Button
    Friend WithEvents BtnChangeSource As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents LblLoad As Label
    Friend WithEvents btn_Import As Button
End Class
