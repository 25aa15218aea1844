<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBatchDelete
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
        Me.TxtDeleteFrom = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDeleteUpto = New System.Windows.Forms.TextBox()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(31, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Sl No From"
        '
        'TxtDeleteFrom
        '
        Me.TxtDeleteFrom.Location = New System.Drawing.Point(166, 27)
        Me.TxtDeleteFrom.Name = "TxtDeleteFrom"
        Me.TxtDeleteFrom.Size = New System.Drawing.Size(116, 22)
        Me.TxtDeleteFrom.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(31, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Sl No Upto"
        '
        'TxtDeleteUpto
        '
        Me.TxtDeleteUpto.Location = New System.Drawing.Point(166, 63)
        Me.TxtDeleteUpto.Name = "TxtDeleteUpto"
        Me.TxtDeleteUpto.Size = New System.Drawing.Size(116, 22)
        Me.TxtDeleteUpto.TabIndex = 3
        '
        'BtnDelete
        '
        Me.BtnDelete.Location = New System.Drawing.Point(195, 100)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(88, 36)
        Me.BtnDelete.TabIndex = 4
        Me.BtnDelete.Text = "Delete"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'FrmBatchDelete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New System.Drawing.Size(296, 150)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.TxtDeleteUpto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDeleteFrom)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FrmBatchDelete"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Batch Delete"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TxtDeleteFrom As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtDeleteUpto As TextBox
    Friend WithEvents BtnDelete As Button
End Class
