<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_BatchChangeAge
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
        Me.BtnChange = New System.Windows.Forms.Button()
        Me.TxtCAgeUpto = New System.Windows.Forms.TextBox()
        Me.TxtCAgeFrom = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_ChangeAge = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BtnChange
        '
        Me.BtnChange.Location = New System.Drawing.Point(195, 144)
        Me.BtnChange.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnChange.Name = "BtnChange"
        Me.BtnChange.Size = New System.Drawing.Size(88, 41)
        Me.BtnChange.TabIndex = 6
        Me.BtnChange.Text = "Change"
        Me.BtnChange.UseVisualStyleBackColor = True
        '
        'TxtCAgeUpto
        '
        Me.TxtCAgeUpto.Location = New System.Drawing.Point(166, 112)
        Me.TxtCAgeUpto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtCAgeUpto.Name = "TxtCAgeUpto"
        Me.TxtCAgeUpto.Size = New System.Drawing.Size(116, 21)
        Me.TxtCAgeUpto.TabIndex = 5
        '
        'TxtCAgeFrom
        '
        Me.TxtCAgeFrom.Location = New System.Drawing.Point(166, 76)
        Me.TxtCAgeFrom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtCAgeFrom.Name = "TxtCAgeFrom"
        Me.TxtCAgeFrom.Size = New System.Drawing.Size(116, 21)
        Me.TxtCAgeFrom.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(80, 115)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Sl No Upto"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 80)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Change Sl No From"
        '
        'txt_ChangeAge
        '
        Me.txt_ChangeAge.Location = New System.Drawing.Point(166, 39)
        Me.txt_ChangeAge.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_ChangeAge.Name = "txt_ChangeAge"
        Me.txt_ChangeAge.Size = New System.Drawing.Size(116, 21)
        Me.txt_ChangeAge.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(80, 42)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Change Age"
        '
        'frm_BatchChangeAge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 198)
        Me.Controls.Add(Me.txt_ChangeAge)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnChange)
        Me.Controls.Add(Me.TxtCAgeUpto)
        Me.Controls.Add(Me.TxtCAgeFrom)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Cascadia Mono", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_BatchChangeAge"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Batch Change Age"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BtnChange As Button
    Friend WithEvents TxtCAgeUpto As TextBox
    Friend WithEvents TxtCAgeFrom As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_ChangeAge As TextBox
    Friend WithEvents Label3 As Label
End Class
