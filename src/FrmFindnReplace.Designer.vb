<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFindnReplace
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtFind = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtReplace = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbField = New System.Windows.Forms.ComboBox()
        Me.BtnReplace = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(25, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Find"
        '
        'TxtFind
        '
        Me.TxtFind.Location = New System.Drawing.Point(130, 25)
        Me.TxtFind.Name = "TxtFind"
        Me.TxtFind.Size = New System.Drawing.Size(220, 22)
        Me.TxtFind.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(25, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Replace With"
        '
        'TxtReplace
        '
        Me.TxtReplace.Location = New System.Drawing.Point(130, 60)
        Me.TxtReplace.Name = "TxtReplace"
        Me.TxtReplace.Size = New System.Drawing.Size(220, 22)
        Me.TxtReplace.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(25, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.AutoSize = True
        Me.Label3.Text = "In Field"
        '
        'CmbField
        '
        Me.CmbField.Location = New System.Drawing.Point(130, 95)
        Me.CmbField.Name = "CmbField"
        Me.CmbField.Size = New System.Drawing.Size(220, 24)
        Me.CmbField.TabIndex = 5
        Me.CmbField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbField.FormattingEnabled = True
        '
        'BtnReplace
        '
        Me.BtnReplace.Location = New System.Drawing.Point(250, 135)
        Me.BtnReplace.Name = "BtnReplace"
        Me.BtnReplace.Size = New System.Drawing.Size(100, 36)
        Me.BtnReplace.TabIndex = 6
        Me.BtnReplace.Text = "&Replace"
        Me.BtnReplace.UseVisualStyleBackColor = True
        '
        'FrmFindnReplace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New System.Drawing.Size(380, 190)
        Me.Controls.Add(Me.BtnReplace)
        Me.Controls.Add(Me.CmbField)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtReplace)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtFind)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FrmFindnReplace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find and Replace"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TxtFind As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtReplace As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CmbField As ComboBox
    Friend WithEvents BtnReplace As Button
End Class
