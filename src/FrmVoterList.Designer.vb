<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmVoterList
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVoterList))
        Me.MnuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWardList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuAreaSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCopVoterData = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMoveVoterData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuChangeSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFindnReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuUpdateHouseNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Backup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Sync = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SearchVoter = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFeedback = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Checkupdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblTime = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.LblMessage = New System.Windows.Forms.Label()
        Me.LblMode = New System.Windows.Forms.Label()
        Me.LnkLogout = New System.Windows.Forms.LinkLabel()
        Me.mnu_MissingVoter = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MnuStrip1
        '
        Me.MnuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem, Me.ToolToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MnuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MnuStrip1.Name = "MnuStrip1"
        Me.MnuStrip1.Size = New System.Drawing.Size(1028, 24)
        Me.MnuStrip1.TabIndex = 0
        Me.MnuStrip1.Text = "MenuStrip1"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuWardList, Me.ToolStripSeparator1, Me.MnuAreaSetup, Me.MnuCopVoterData, Me.MnuMoveVoterData, Me.ToolStripSeparator2, Me.MnuExit})
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.MenuToolStripMenuItem.Text = "Menu"
        '
        'MnuWardList
        '
        Me.MnuWardList.Name = "MnuWardList"
        Me.MnuWardList.Size = New System.Drawing.Size(161, 22)
        Me.MnuWardList.Text = "VoterList Entry"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(158, 6)
        '
        'MnuAreaSetup
        '
        Me.MnuAreaSetup.Name = "MnuAreaSetup"
        Me.MnuAreaSetup.Size = New System.Drawing.Size(161, 22)
        Me.MnuAreaSetup.Text = "Area Setup"
        '
        'MnuCopVoterData
        '
        Me.MnuCopVoterData.Name = "MnuCopVoterData"
        Me.MnuCopVoterData.Size = New System.Drawing.Size(161, 22)
        Me.MnuCopVoterData.Text = "Copy Voter Data"
        '
        'MnuMoveVoterData
        '
        Me.MnuMoveVoterData.Name = "MnuMoveVoterData"
        Me.MnuMoveVoterData.Size = New System.Drawing.Size(161, 22)
        Me.MnuMoveVoterData.Text = "Move Voter Data"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(158, 6)
        '
        'MnuExit
        '
        Me.MnuExit.Name = "MnuExit"
        Me.MnuExit.Size = New System.Drawing.Size(161, 22)
        Me.MnuExit.Text = "Exit"
        '
        'ToolToolStripMenuItem
        '
        Me.ToolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuChangeSource, Me.MnuSetting, Me.MnuReplace, Me.MnuFindnReplace, Me.MnuUpdateHouseNo, Me.mnu_Backup, Me.mnu_Sync, Me.mnu_SearchVoter, Me.mnu_MissingVoter})
        Me.ToolToolStripMenuItem.Name = "ToolToolStripMenuItem"
        Me.ToolToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ToolToolStripMenuItem.Text = "Tool"
        '
        'MnuChangeSource
        '
        Me.MnuChangeSource.Name = "MnuChangeSource"
        Me.MnuChangeSource.Size = New System.Drawing.Size(185, 22)
        Me.MnuChangeSource.Text = "Change Data Source"
        '
        'MnuSetting
        '
        Me.MnuSetting.Name = "MnuSetting"
        Me.MnuSetting.Size = New System.Drawing.Size(185, 22)
        Me.MnuSetting.Text = "Seting"
        Me.MnuSetting.Visible = False
        '
        'MnuReplace
        '
        Me.MnuReplace.Enabled = False
        Me.MnuReplace.Name = "MnuReplace"
        Me.MnuReplace.Size = New System.Drawing.Size(185, 22)
        Me.MnuReplace.Text = "Replace"
        Me.MnuReplace.Visible = False
        '
        'MnuFindnReplace
        '
        Me.MnuFindnReplace.Name = "MnuFindnReplace"
        Me.MnuFindnReplace.Size = New System.Drawing.Size(185, 22)
        Me.MnuFindnReplace.Text = "Find and Replace"
        Me.MnuFindnReplace.Visible = False
        '
        'MnuUpdateHouseNo
        '
        Me.MnuUpdateHouseNo.Name = "MnuUpdateHouseNo"
        Me.MnuUpdateHouseNo.Size = New System.Drawing.Size(185, 22)
        Me.MnuUpdateHouseNo.Text = "Update House No"
        '
        'mnu_Backup
        '
        Me.mnu_Backup.Name = "mnu_Backup"
        Me.mnu_Backup.Size = New System.Drawing.Size(185, 22)
        Me.mnu_Backup.Text = "Backup"
        '
        'mnu_Sync
        '
        Me.mnu_Sync.Name = "mnu_Sync"
        Me.mnu_Sync.Size = New System.Drawing.Size(185, 22)
        Me.mnu_Sync.Text = "Sync"
        '
        'mnu_SearchVoter
        '
        Me.mnu_SearchVoter.Name = "mnu_SearchVoter"
        Me.mnu_SearchVoter.Size = New System.Drawing.Size(185, 22)
        Me.mnu_SearchVoter.Text = "Search and Duplicate"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFeedback, Me.MnuAbout, Me.mnu_Checkupdate})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'MnuFeedback
        '
        Me.MnuFeedback.Name = "MnuFeedback"
        Me.MnuFeedback.Size = New System.Drawing.Size(171, 22)
        Me.MnuFeedback.Text = "Feedback"
        '
        'MnuAbout
        '
        Me.MnuAbout.Name = "MnuAbout"
        Me.MnuAbout.Size = New System.Drawing.Size(171, 22)
        Me.MnuAbout.Text = "About Application"
        '
        'mnu_Checkupdate
        '
        Me.mnu_Checkupdate.Name = "mnu_Checkupdate"
        Me.mnu_Checkupdate.Size = New System.Drawing.Size(171, 22)
        Me.mnu_Checkupdate.Text = "Check for update"
        '
        'LblTime
        '
        Me.LblTime.AutoSize = True
        Me.LblTime.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTime.Location = New System.Drawing.Point(1109, 0)
        Me.LblTime.Name = "LblTime"
        Me.LblTime.Size = New System.Drawing.Size(71, 18)
        Me.LblTime.TabIndex = 2
        Me.LblTime.Text = "Lable Time"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'LblMessage
        '
        Me.LblMessage.AutoSize = True
        Me.LblMessage.Location = New System.Drawing.Point(512, 2)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.Size = New System.Drawing.Size(0, 16)
        Me.LblMessage.TabIndex = 4
        '
        'LblMode
        '
        Me.LblMode.AutoSize = True
        Me.LblMode.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMode.Location = New System.Drawing.Point(766, 2)
        Me.LblMode.Name = "LblMode"
        Me.LblMode.Size = New System.Drawing.Size(39, 18)
        Me.LblMode.TabIndex = 6
        Me.LblMode.Text = "Mode"
        Me.LblMode.Visible = False
        '
        'LnkLogout
        '
        Me.LnkLogout.AutoSize = True
        Me.LnkLogout.Location = New System.Drawing.Point(957, 1)
        Me.LnkLogout.Name = "LnkLogout"
        Me.LnkLogout.Size = New System.Drawing.Size(42, 16)
        Me.LnkLogout.TabIndex = 7
        Me.LnkLogout.TabStop = True
        Me.LnkLogout.Text = "Logout"
        Me.LnkLogout.Visible = False
        '
        'mnu_MissingVoter
        '
        Me.mnu_MissingVoter.Name = "mnu_MissingVoter"
        Me.mnu_MissingVoter.Size = New System.Drawing.Size(185, 22)
        Me.mnu_MissingVoter.Text = "Missing Voter"
        '
        'FrmVoterList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 749)
        Me.Controls.Add(Me.LnkLogout)
        Me.Controls.Add(Me.LblMode)
        Me.Controls.Add(Me.LblMessage)
        Me.Controls.Add(Me.LblTime)
        Me.Controls.Add(Me.MnuStrip1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MnuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FrmVoterList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VoterList 2025"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MnuStrip1.ResumeLayout(False)
        Me.MnuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MnuStrip1 As MenuStrip
    Friend WithEvents MenuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MnuWardList As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents MnuAreaSetup As ToolStripMenuItem
    Friend WithEvents MnuCopVoterData As ToolStripMenuItem
    Friend WithEvents MnuMoveVoterData As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents MnuExit As ToolStripMenuItem
    Friend WithEvents ToolToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MnuChangeSource As ToolStripMenuItem
    Friend WithEvents MnuSetting As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MnuFeedback As ToolStripMenuItem
    Friend WithEvents MnuAbout As ToolStripMenuItem
    Friend WithEvents LblTime As Label
    Friend WithEvents MnuReplace As ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents LblMessage As Label
    Friend WithEvents MnuFindnReplace As ToolStripMenuItem
    Friend WithEvents MnuUpdateHouseNo As ToolStripMenuItem
    Friend WithEvents LblMode As Label
    Friend WithEvents LnkLogout As LinkLabel
    Friend WithEvents mnu_Backup As ToolStripMenuItem
    Friend WithEvents mnu_Sync As ToolStripMenuItem
    Friend WithEvents mnu_SearchVoter As ToolStripMenuItem
    Friend WithEvents mnu_Checkupdate As ToolStripMenuItem
    Friend WithEvents mnu_MissingVoter As ToolStripMenuItem
End Class
