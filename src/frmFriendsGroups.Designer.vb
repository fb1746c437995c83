<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFriendsGroups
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFriendsGroups))
        Me.lstGroups = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.lstFriends = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.lblGroups = New DevExpress.XtraEditors.LabelControl()
        Me.lblFriends = New DevExpress.XtraEditors.LabelControl()
        Me.lblPublic = New DevExpress.XtraEditors.LabelControl()
        Me.lblMember = New DevExpress.XtraEditors.LabelControl()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.btnShowFriends = New DevExpress.XtraEditors.CheckButton()
        Me.btnRename = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.lstGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstFriends, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstGroups
        '
        Me.lstGroups.Location = New System.Drawing.Point(10, 49)
        Me.lstGroups.Name = "lstGroups"
        Me.lstGroups.Size = New System.Drawing.Size(191, 417)
        Me.lstGroups.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.lstGroups.TabIndex = 0
        '
        'lstFriends
        '
        Me.lstFriends.CheckOnClick = True
        Me.lstFriends.Location = New System.Drawing.Point(221, 49)
        Me.lstFriends.Name = "lstFriends"
        Me.lstFriends.Size = New System.Drawing.Size(183, 417)
        Me.lstFriends.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.lstFriends.TabIndex = 1
        '
        'lblGroups
        '
        Me.lblGroups.Location = New System.Drawing.Point(83, 1)
        Me.lblGroups.Name = "lblGroups"
        Me.lblGroups.Size = New System.Drawing.Size(34, 13)
        Me.lblGroups.TabIndex = 2
        Me.lblGroups.Text = "Groups"
        '
        'lblFriends
        '
        Me.lblFriends.Location = New System.Drawing.Point(296, 1)
        Me.lblFriends.Name = "lblFriends"
        Me.lblFriends.Size = New System.Drawing.Size(35, 13)
        Me.lblFriends.TabIndex = 3
        Me.lblFriends.Text = "Friends"
        '
        'lblPublic
        '
        Me.lblPublic.Location = New System.Drawing.Point(10, 30)
        Me.lblPublic.Name = "lblPublic"
        Me.lblPublic.Size = New System.Drawing.Size(27, 13)
        Me.lblPublic.TabIndex = 4
        Me.lblPublic.Text = "Public"
        '
        'lblMember
        '
        Me.lblMember.Location = New System.Drawing.Point(221, 30)
        Me.lblMember.Name = "lblMember"
        Me.lblMember.Size = New System.Drawing.Size(43, 13)
        Me.lblMember.TabIndex = 5
        Me.lblMember.Text = "Members"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(83, 20)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(35, 23)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "Add"
        Me.btnAdd.ToolTip = "Add Friend Group"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(166, 20)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(35, 23)
        Me.btnDelete.TabIndex = 7
        Me.btnDelete.Text = "Del"
        Me.btnDelete.ToolTip = "Delete Friend Group"
        '
        'btnShowFriends
        '
        Me.btnShowFriends.Location = New System.Drawing.Point(319, 20)
        Me.btnShowFriends.Name = "btnShowFriends"
        Me.btnShowFriends.Size = New System.Drawing.Size(85, 23)
        Me.btnShowFriends.TabIndex = 8
        Me.btnShowFriends.Text = "Show Members"
        Me.btnShowFriends.ToolTip = "When clicked, shows only members of the selected group"
        '
        'btnRename
        '
        Me.btnRename.Location = New System.Drawing.Point(124, 20)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(35, 23)
        Me.btnRename.TabIndex = 9
        Me.btnRename.Text = "Ren"
        Me.btnRename.ToolTip = "Rename Friend Group"
        '
        'frmFriendsGroups
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 481)
        Me.Controls.Add(Me.btnRename)
        Me.Controls.Add(Me.btnShowFriends)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lblMember)
        Me.Controls.Add(Me.lblPublic)
        Me.Controls.Add(Me.lblFriends)
        Me.Controls.Add(Me.lblGroups)
        Me.Controls.Add(Me.lstFriends)
        Me.Controls.Add(Me.lstGroups)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFriendsGroups"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Friends Groups"
        CType(Me.lstGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstFriends, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstGroups As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents lstFriends As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents lblGroups As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFriends As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPublic As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMember As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnShowFriends As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnRename As DevExpress.XtraEditors.SimpleButton
End Class
