<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrint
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.BtnSelectAll = New System.Windows.Forms.Button()
        Me.BtnSlctWard = New System.Windows.Forms.Button()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.BtnCover = New System.Windows.Forms.Button()
        Me.btn_PageSummary = New System.Windows.Forms.Button()
        Me.BtnPrintIndex = New System.Windows.Forms.Button()
        Me.BtnPrintVoterList = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.btn_RepairAll = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPublish = New System.Windows.Forms.TextBox()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.BtnPublishSave = New System.Windows.Forms.Button()
        Me.TxtPrinterName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblAreaID = New System.Windows.Forms.Label()
        Me.BtnAddition = New System.Windows.Forms.Button()
        Me.LblCheckBtn = New System.Windows.Forms.Label()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnClear
        '
        Me.BtnClear.Location = New System.Drawing.Point(255, 12)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(63, 27)
        Me.BtnClear.TabIndex = 0
        Me.BtnClear.Text = "Clear"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'BtnSelectAll
        '
        Me.BtnSelectAll.Location = New System.Drawing.Point(324, 12)
        Me.BtnSelectAll.Name = "BtnSelectAll"
        Me.BtnSelectAll.Size = New System.Drawing.Size(75, 27)
        Me.BtnSelectAll.TabIndex = 1
        Me.BtnSelectAll.Text = "Select All"
        Me.BtnSelectAll.UseVisualStyleBackColor = True
        '
        'BtnSlctWard
        '
        Me.BtnSlctWard.Location = New System.Drawing.Point(405, 12)
        Me.BtnSlctWard.Name = "BtnSlctWard"
        Me.BtnSlctWard.Size = New System.Drawing.Size(75, 27)
        Me.BtnSlctWard.TabIndex = 2
        Me.BtnSlctWard.Text = "Select Ward"
        Me.BtnSlctWard.UseVisualStyleBackColor = True
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.AllowUserToOrderColumns = True
        Me.Dgv1.AllowUserToResizeColumns = False
        Me.Dgv1.AllowUserToResizeRows = False
        Me.Dgv1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Cyan
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv1.Location = New System.Drawing.Point(12, 41)
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.RowHeadersVisible = False
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1.Size = New System.Drawing.Size(468, 256)
        Me.Dgv1.TabIndex = 3
        '
        'BtnCover
        '
        Me.BtnCover.Location = New System.Drawing.Point(12, 303)
        Me.BtnCover.Name = "BtnCover"
        Me.BtnCover.Size = New System.Drawing.Size(75, 27)
        Me.BtnCover.TabIndex = 4
        Me.BtnCover.Text = "Print Cover"
        Me.BtnCover.UseVisualStyleBackColor = True
        '
        'btn_PageSummary
        '
        Me.btn_PageSummary.Location = New System.Drawing.Point(93, 303)
        Me.btn_PageSummary.Name = "btn_PageSummary"
        Me.btn_PageSummary.Size = New System.Drawing.Size(88, 27)
        Me.btn_PageSummary.TabIndex = 5
        Me.btn_PageSummary.Text = "Page Summary"
        Me.btn_PageSummary.UseVisualStyleBackColor = True
        '
        'BtnPrintIndex
        '
        Me.BtnPrintIndex.Location = New System.Drawing.Point(310, 303)
        Me.BtnPrintIndex.Name = "BtnPrintIndex"
        Me.BtnPrintIndex.Size = New System.Drawing.Size(72, 27)
        Me.BtnPrintIndex.TabIndex = 6
        Me.BtnPrintIndex.Text = "Print Index"
        Me.BtnPrintIndex.UseVisualStyleBackColor = True
        '
        'BtnPrintVoterList
        '
        Me.BtnPrintVoterList.Location = New System.Drawing.Point(388, 303)
        Me.BtnPrintVoterList.Name = "BtnPrintVoterList"
        Me.BtnPrintVoterList.Size = New System.Drawing.Size(92, 27)
        Me.BtnPrintVoterList.TabIndex = 7
        Me.BtnPrintVoterList.Text = "Print VoterList"
        Me.BtnPrintVoterList.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Location = New System.Drawing.Point(63, 353)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "VoterList Format"
        '
        'ComboBox1
        '
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Final VoterList", "Primary VoterList"})
        Me.ComboBox1.Location = New System.Drawing.Point(163, 350)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(236, 24)
        Me.ComboBox1.TabIndex = 9
        Me.ComboBox1.Text = "Select"
        '
        'Button8
        '
        Me.Button8.Enabled = False
        Me.Button8.Location = New System.Drawing.Point(12, 389)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(101, 27)
        Me.Button8.TabIndex = 10
        Me.Button8.Text = "AC Part Summary"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'btn_RepairAll
        '
        Me.btn_RepairAll.Location = New System.Drawing.Point(119, 389)
        Me.btn_RepairAll.Name = "btn_RepairAll"
        Me.btn_RepairAll.Size = New System.Drawing.Size(101, 27)
        Me.btn_RepairAll.TabIndex = 11
        Me.btn_RepairAll.Text = "Repair All Sl No"
        Me.btn_RepairAll.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(266, 393)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(213, 20)
        Me.CheckBox1.TabIndex = 12
        Me.CheckBox1.Text = "Add a blank page after odd page total"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 436)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Publish Date"
        '
        'TxtPublish
        '
        Me.TxtPublish.Font = New System.Drawing.Font("AkrutiOriChandra-99", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPublish.Location = New System.Drawing.Point(93, 432)
        Me.TxtPublish.Name = "TxtPublish"
        Me.TxtPublish.Size = New System.Drawing.Size(311, 26)
        Me.TxtPublish.TabIndex = 14
        '
        'btn_Exit
        '
        Me.btn_Exit.Location = New System.Drawing.Point(410, 419)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(70, 27)
        Me.btn_Exit.TabIndex = 15
        Me.btn_Exit.Text = "Exit"
        Me.btn_Exit.UseVisualStyleBackColor = True
        '
        'BtnPublishSave
        '
        Me.BtnPublishSave.Location = New System.Drawing.Point(410, 460)
        Me.BtnPublishSave.Name = "BtnPublishSave"
        Me.BtnPublishSave.Size = New System.Drawing.Size(70, 27)
        Me.BtnPublishSave.TabIndex = 16
        Me.BtnPublishSave.Text = "Save"
        Me.BtnPublishSave.UseVisualStyleBackColor = True
        '
        'TxtPrinterName
        '
        Me.TxtPrinterName.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrinterName.Location = New System.Drawing.Point(93, 461)
        Me.TxtPrinterName.Name = "TxtPrinterName"
        Me.TxtPrinterName.Size = New System.Drawing.Size(311, 23)
        Me.TxtPrinterName.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 465)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Printer's Name"
        '
        'LblAreaID
        '
        Me.LblAreaID.AutoSize = True
        Me.LblAreaID.Location = New System.Drawing.Point(90, 9)
        Me.LblAreaID.Name = "LblAreaID"
        Me.LblAreaID.Size = New System.Drawing.Size(46, 16)
        Me.LblAreaID.TabIndex = 19
        Me.LblAreaID.Text = "Nothing"
        Me.LblAreaID.Visible = False
        '
        'BtnAddition
        '
        Me.BtnAddition.Location = New System.Drawing.Point(216, 303)
        Me.BtnAddition.Name = "BtnAddition"
        Me.BtnAddition.Size = New System.Drawing.Size(88, 27)
        Me.BtnAddition.TabIndex = 20
        Me.BtnAddition.Text = "Print Addition"
        Me.BtnAddition.UseVisualStyleBackColor = True
        Me.BtnAddition.Visible = False
        '
        'LblCheckBtn
        '
        Me.LblCheckBtn.AutoSize = True
        Me.LblCheckBtn.Location = New System.Drawing.Point(173, 9)
        Me.LblCheckBtn.Name = "LblCheckBtn"
        Me.LblCheckBtn.Size = New System.Drawing.Size(46, 16)
        Me.LblCheckBtn.TabIndex = 21
        Me.LblCheckBtn.Text = "Nothing"
        Me.LblCheckBtn.Visible = False
        '
        'FrmPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 493)
        Me.Controls.Add(Me.LblCheckBtn)
        Me.Controls.Add(Me.BtnAddition)
        Me.Controls.Add(Me.LblAreaID)
        Me.Controls.Add(Me.TxtPrinterName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnPublishSave)
        Me.Controls.Add(Me.btn_Exit)
        Me.Controls.Add(Me.TxtPublish)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.btn_RepairAll)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnPrintVoterList)
        Me.Controls.Add(Me.BtnPrintIndex)
        Me.Controls.Add(Me.btn_PageSummary)
        Me.Controls.Add(Me.BtnCover)
        Me.Controls.Add(Me.Dgv1)
        Me.Controls.Add(Me.BtnSlctWard)
        Me.Controls.Add(Me.BtnSelectAll)
        Me.Controls.Add(Me.BtnClear)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmPrint"
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BtnClear As Button
    Friend WithEvents BtnSelectAll As Button
    Friend WithEvents BtnSlctWard As Button
    Friend WithEvents Dgv1 As DataGridView
    Friend WithEvents BtnCover As Button
    Friend WithEvents btn_PageSummary As Button
    Friend WithEvents BtnPrintIndex As Button
    Friend WithEvents BtnPrintVoterList As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Button8 As Button
    Friend WithEvents btn_RepairAll As Button
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtPublish As TextBox
    Friend WithEvents btn_Exit As Button
    Friend WithEvents BtnPublishSave As Button
    Friend WithEvents TxtPrinterName As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents LblAreaID As Label
    Friend WithEvents BtnAddition As Button
    Friend WithEvents LblCheckBtn As Label
End Class
