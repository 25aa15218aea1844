<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Updater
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
        Me.btnCheckUpdate = New System.Windows.Forms.Button()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblUpdateAvailable = New System.Windows.Forms.Label()
        Me.btnUpdateNow = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnCheckUpdate
        '
        Me.btnCheckUpdate.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnCheckUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheckUpdate.Font = New System.Drawing.Font("Cascadia Mono", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheckUpdate.ForeColor = System.Drawing.Color.White
        Me.btnCheckUpdate.Location = New System.Drawing.Point(119, 88)
        Me.btnCheckUpdate.Name = "btnCheckUpdate"
        Me.btnCheckUpdate.Size = New System.Drawing.Size(130, 29)
        Me.btnCheckUpdate.TabIndex = 0
        Me.btnCheckUpdate.Text = "Check for Update"
        Me.btnCheckUpdate.UseVisualStyleBackColor = False
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(12, 288)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(109, 15)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "Current Version -"
        '
        'lblUpdateAvailable
        '
        Me.lblUpdateAvailable.Location = New System.Drawing.Point(-2, 132)
        Me.lblUpdateAvailable.Name = "lblUpdateAvailable"
        Me.lblUpdateAvailable.Size = New System.Drawing.Size(375, 15)
        Me.lblUpdateAvailable.TabIndex = 2
        Me.lblUpdateAvailable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnUpdateNow
        '
        Me.btnUpdateNow.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnUpdateNow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateNow.Font = New System.Drawing.Font("Cascadia Mono", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateNow.ForeColor = System.Drawing.Color.Black
        Me.btnUpdateNow.Location = New System.Drawing.Point(133, 167)
        Me.btnUpdateNow.Name = "btnUpdateNow"
        Me.btnUpdateNow.Size = New System.Drawing.Size(101, 31)
        Me.btnUpdateNow.TabIndex = 3
        Me.btnUpdateNow.Text = "Update Now"
        Me.btnUpdateNow.UseVisualStyleBackColor = False
        Me.btnUpdateNow.Visible = False
        '
        'frm_Updater
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(373, 312)
        Me.Controls.Add(Me.btnUpdateNow)
        Me.Controls.Add(Me.lblUpdateAvailable)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.btnCheckUpdate)
        Me.Font = New System.Drawing.Font("Cascadia Mono", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Updater"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Check for Update"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCheckUpdate As Button
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblUpdateAvailable As Label
    Friend WithEvents btnUpdateNow As Button
End Class
