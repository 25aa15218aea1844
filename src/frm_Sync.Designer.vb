<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Sync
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
        Me.btn_Sync = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lbl_Message = New System.Windows.Forms.Label()
        Me.lbl_LastDate = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn_Sync
        '
        Me.btn_Sync.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Sync.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Sync.Font = New System.Drawing.Font("Cascadia Mono", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Sync.ForeColor = System.Drawing.Color.White
        Me.btn_Sync.Location = New System.Drawing.Point(192, 154)
        Me.btn_Sync.Name = "btn_Sync"
        Me.btn_Sync.Size = New System.Drawing.Size(98, 41)
        Me.btn_Sync.TabIndex = 0
        Me.btn_Sync.Text = "Sync"
        Me.btn_Sync.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(-1, 355)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(469, 23)
        Me.ProgressBar1.TabIndex = 1
        '
        'lbl_Message
        '
        Me.lbl_Message.ForeColor = System.Drawing.Color.Olive
        Me.lbl_Message.Location = New System.Drawing.Point(-1, 330)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(469, 22)
        Me.lbl_Message.TabIndex = 2
        Me.lbl_Message.Text = "Sync"
        Me.lbl_Message.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LastDate
        '
        Me.lbl_LastDate.AutoSize = True
        Me.lbl_LastDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl_LastDate.Location = New System.Drawing.Point(12, 9)
        Me.lbl_LastDate.Name = "lbl_LastDate"
        Me.lbl_LastDate.Size = New System.Drawing.Size(121, 15)
        Me.lbl_LastDate.TabIndex = 3
        Me.lbl_LastDate.Text = "Last Sync Date : - "
        '
        'frm_Sync
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Cyan
        Me.ClientSize = New System.Drawing.Size(467, 377)
        Me.Controls.Add(Me.lbl_LastDate)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btn_Sync)
        Me.Font = New System.Drawing.Font("Cascadia Mono", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Sync"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_Sync"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_Sync As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents lbl_Message As Label
    Friend WithEvents lbl_LastDate As Label
End Class
