<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmUpdateHouseNo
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
        Me.TxtBrowseFolder = New System.Windows.Forms.TextBox()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RdoGp = New System.Windows.Forms.RadioButton()
        Me.RdoBlock = New System.Windows.Forms.RadioButton()
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Opd1 = New System.Windows.Forms.OpenFileDialog()
        Me.Fbd1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.LblMessage = New System.Windows.Forms.Label()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtBrowseFolder
        '
        Me.TxtBrowseFolder.Location = New System.Drawing.Point(44, 78)
        Me.TxtBrowseFolder.Name = "TxtBrowseFolder"
        Me.TxtBrowseFolder.Size = New System.Drawing.Size(260, 20)
        Me.TxtBrowseFolder.TabIndex = 0
        '
        'BtnBrowse
        '
        Me.BtnBrowse.Location = New System.Drawing.Point(310, 78)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(74, 27)
        Me.BtnBrowse.TabIndex = 1
        Me.BtnBrowse.Text = "Browse"
        Me.BtnBrowse.UseVisualStyleBackColor = True
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.AllowUserToResizeRows = False
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv1.Location = New System.Drawing.Point(12, 118)
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.RowHeadersVisible = False
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1.Size = New System.Drawing.Size(468, 363)
        Me.Dgv1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(387, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Mode"
        '
        'RdoGp
        '
        Me.RdoGp.AutoSize = True
        Me.RdoGp.Checked = True
        Me.RdoGp.Location = New System.Drawing.Point(130, 24)
        Me.RdoGp.Name = "RdoGp"
        Me.RdoGp.Size = New System.Drawing.Size(100, 20)
        Me.RdoGp.TabIndex = 4
        Me.RdoGp.TabStop = True
        Me.RdoGp.Text = "One By One Gp"
        Me.RdoGp.UseVisualStyleBackColor = True
        '
        'RdoBlock
        '
        Me.RdoBlock.AutoSize = True
        Me.RdoBlock.Location = New System.Drawing.Point(252, 24)
        Me.RdoBlock.Name = "RdoBlock"
        Me.RdoBlock.Size = New System.Drawing.Size(52, 20)
        Me.RdoBlock.TabIndex = 5
        Me.RdoBlock.Text = "Block"
        Me.RdoBlock.UseVisualStyleBackColor = True
        '
        'BtnUpdate
        '
        Me.BtnUpdate.Location = New System.Drawing.Point(390, 78)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.Size = New System.Drawing.Size(74, 27)
        Me.BtnUpdate.TabIndex = 6
        Me.BtnUpdate.Text = "Update"
        Me.BtnUpdate.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(41, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Browse Block Folder"
        '
        'Opd1
        '
        Me.Opd1.FileName = "OpenFileDialog1"
        '
        'LblMessage
        '
        Me.LblMessage.AutoSize = True
        Me.LblMessage.Location = New System.Drawing.Point(89, 101)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.Size = New System.Drawing.Size(34, 16)
        Me.LblMessage.TabIndex = 8
        Me.LblMessage.Text = "Mode"
        '
        'FrmUpdateHouseNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 493)
        Me.Controls.Add(Me.LblMessage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnUpdate)
        Me.Controls.Add(Me.RdoBlock)
        Me.Controls.Add(Me.RdoGp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Dgv1)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.TxtBrowseFolder)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUpdateHouseNo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmUpdateHouseNo"
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtBrowseFolder As TextBox
    Friend WithEvents BtnBrowse As Button
    Friend WithEvents Dgv1 As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents RdoGp As RadioButton
    Friend WithEvents RdoBlock As RadioButton
    Friend WithEvents BtnUpdate As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Opd1 As OpenFileDialog
    Friend WithEvents Fbd1 As FolderBrowserDialog
    Friend WithEvents LblMessage As Label
End Class
