<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParent
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogin = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuJournal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewPost = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewJournal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFriends = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditColors = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewFriendJournal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFriendsGroups = New System.Windows.Forms.ToolStripMenuItem
        Me.grdFriends = New System.Windows.Forms.DataGridView
        Me.colFriend = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFriendOf = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBirthday = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUsername = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBgColor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFgColor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAccess = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.sspStatus = New System.Windows.Forms.StatusStrip
        Me.sspNotice = New System.Windows.Forms.ToolStripStatusLabel
        Me.tmrCheckFriends = New System.Windows.Forms.Timer(Me.components)
        Me.mnuMain.SuspendLayout()
        CType(Me.grdFriends, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sspStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuJournal, Me.mnuFriends})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1200, 24)
        Me.mnuMain.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLogin})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuLogin
        '
        Me.mnuLogin.Name = "mnuLogin"
        Me.mnuLogin.Text = "&Login..."
        '
        'mnuJournal
        '
        Me.mnuJournal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewPost, Me.mnuHistory, Me.mnuViewJournal})
        Me.mnuJournal.Name = "mnuJournal"
        Me.mnuJournal.Text = "&Journal"
        '
        'mnuNewPost
        '
        Me.mnuNewPost.Name = "mnuNewPost"
        Me.mnuNewPost.Text = "&New Post"
        '
        'mnuHistory
        '
        Me.mnuHistory.Name = "mnuHistory"
        Me.mnuHistory.Text = "&History"
        '
        'mnuViewJournal
        '
        Me.mnuViewJournal.Name = "mnuViewJournal"
        Me.mnuViewJournal.Text = "&View Journal"
        '
        'mnuFriends
        '
        Me.mnuFriends.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRefresh, Me.mnuAdd, Me.mnuEditColors, Me.mnuViewFriendJournal, Me.mnuDelete, Me.mnuFriendsGroups})
        Me.mnuFriends.Name = "mnuFriends"
        Me.mnuFriends.Text = "F&riends"
        '
        'mnuRefresh
        '
        Me.mnuRefresh.Name = "mnuRefresh"
        Me.mnuRefresh.Text = "&Refresh"
        '
        'mnuAdd
        '
        Me.mnuAdd.Name = "mnuAdd"
        Me.mnuAdd.Text = "&Add..."
        '
        'mnuEditColors
        '
        Me.mnuEditColors.Name = "mnuEditColors"
        Me.mnuEditColors.Text = "&Edit Colors..."
        '
        'mnuViewFriendJournal
        '
        Me.mnuViewFriendJournal.Name = "mnuViewFriendJournal"
        Me.mnuViewFriendJournal.Text = "&View Journal"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Text = "&Delete"
        '
        'mnuFriendsGroups
        '
        Me.mnuFriendsGroups.Name = "mnuFriendsGroups"
        Me.mnuFriendsGroups.Text = "Friends &Groups..."
        '
        'grdFriends
        '
        Me.grdFriends.AllowUserToAddRows = False
        Me.grdFriends.AllowUserToDeleteRows = False
        Me.grdFriends.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdFriends.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFriend, Me.colFriendOf, Me.colBirthday, Me.colUsername, Me.colName, Me.colType, Me.colBgColor, Me.colFgColor, Me.colAccess})
        Me.grdFriends.Dock = System.Windows.Forms.DockStyle.Left
        Me.grdFriends.Location = New System.Drawing.Point(0, 24)
        Me.grdFriends.MultiSelect = False
        Me.grdFriends.Name = "grdFriends"
        Me.grdFriends.ReadOnly = True
        Me.grdFriends.RowHeadersVisible = False
        Me.grdFriends.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdFriends.Size = New System.Drawing.Size(520, 814)
        Me.grdFriends.TabIndex = 1
        '
        'colFriend
        '
        Me.colFriend.HeaderText = "Friend"
        Me.colFriend.Name = "colFriend"
        Me.colFriend.ReadOnly = True
        Me.colFriend.Width = 50
        '
        'colFriendOf
        '
        Me.colFriendOf.HeaderText = "Friend Of"
        Me.colFriendOf.Name = "colFriendOf"
        Me.colFriendOf.ReadOnly = True
        Me.colFriendOf.Width = 60
        '
        'colBirthday
        '
        Me.colBirthday.HeaderText = "Birthday"
        Me.colBirthday.Name = "colBirthday"
        Me.colBirthday.ReadOnly = True
        Me.colBirthday.Width = 80
        '
        'colUsername
        '
        Me.colUsername.HeaderText = "Username"
        Me.colUsername.Name = "colUsername"
        Me.colUsername.ReadOnly = True
        Me.colUsername.Width = 110
        '
        'colName
        '
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 150
        '
        'colType
        '
        Me.colType.HeaderText = "Type"
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        Me.colType.Width = 80
        '
        'colBgColor
        '
        Me.colBgColor.HeaderText = "Background"
        Me.colBgColor.Name = "colBgColor"
        Me.colBgColor.ReadOnly = True
        Me.colBgColor.Width = 75
        '
        'colFgColor
        '
        Me.colFgColor.HeaderText = "Foreground"
        Me.colFgColor.Name = "colFgColor"
        Me.colFgColor.ReadOnly = True
        Me.colFgColor.Width = 75
        '
        'colAccess
        '
        Me.colAccess.HeaderText = "Access"
        Me.colAccess.Name = "colAccess"
        Me.colAccess.ReadOnly = True
        Me.colAccess.Width = 50
        '
        'sspStatus
        '
        Me.sspStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sspNotice})
        Me.sspStatus.Location = New System.Drawing.Point(0, 838)
        Me.sspStatus.Name = "sspStatus"
        Me.sspStatus.Size = New System.Drawing.Size(1200, 22)
        Me.sspStatus.TabIndex = 2
        '
        'sspNotice
        '
        Me.sspNotice.Name = "sspNotice"
        Me.sspNotice.Size = New System.Drawing.Size(0, 17)
        '
        'tmrCheckFriends
        '
        Me.tmrCheckFriends.Interval = 300000
        '
        'frmParent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 860)
        Me.Controls.Add(Me.grdFriends)
        Me.Controls.Add(Me.sspStatus)
        Me.Controls.Add(Me.mnuMain)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmParent"
        Me.Text = "MultiLJ"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        CType(Me.grdFriends, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sspStatus.ResumeLayout(False)
        Me.sspStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuJournal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewPost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewJournal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFriends As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditColors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewFriendJournal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFriendsGroups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grdFriends As System.Windows.Forms.DataGridView
    Friend WithEvents colFriend As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFriendOf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBirthday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUsername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBgColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFgColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAccess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sspStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents sspNotice As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrCheckFriends As System.Windows.Forms.Timer
End Class
