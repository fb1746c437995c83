<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddUser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddUser))
        Me.lblUsername = New DevExpress.XtraEditors.LabelControl()
        Me.txtUsername = New DevExpress.XtraEditors.TextEdit()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.txtBgColor = New DevExpress.XtraEditors.ColorEdit()
        Me.lblBgColor = New DevExpress.XtraEditors.LabelControl()
        Me.txtFgColor = New DevExpress.XtraEditors.ColorEdit()
        Me.lblFgColor = New DevExpress.XtraEditors.LabelControl()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBgColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFgColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblUsername
        '
        Me.lblUsername.Location = New System.Drawing.Point(11, 19)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(52, 13)
        Me.lblUsername.TabIndex = 0
        Me.lblUsername.Text = "Username:"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(69, 16)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtUsername.Properties.MaxLength = 15
        Me.txtUsername.Size = New System.Drawing.Size(175, 20)
        Me.txtUsername.TabIndex = 1
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(49, 138)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Add"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(169, 138)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'txtBgColor
        '
        Me.txtBgColor.EditValue = System.Drawing.Color.White
        Me.txtBgColor.Location = New System.Drawing.Point(69, 58)
        Me.txtBgColor.Name = "txtBgColor"
        Me.txtBgColor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtBgColor.Properties.ShowCustomColors = False
        Me.txtBgColor.Size = New System.Drawing.Size(175, 20)
        Me.txtBgColor.TabIndex = 4
        '
        'lblBgColor
        '
        Me.lblBgColor.Location = New System.Drawing.Point(11, 61)
        Me.lblBgColor.Name = "lblBgColor"
        Me.lblBgColor.Size = New System.Drawing.Size(44, 13)
        Me.lblBgColor.TabIndex = 5
        Me.lblBgColor.Text = "Bg Color:"
        '
        'txtFgColor
        '
        Me.txtFgColor.EditValue = System.Drawing.Color.Black
        Me.txtFgColor.Location = New System.Drawing.Point(69, 97)
        Me.txtFgColor.Name = "txtFgColor"
        Me.txtFgColor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtFgColor.Properties.ShowCustomColors = False
        Me.txtFgColor.Size = New System.Drawing.Size(175, 20)
        Me.txtFgColor.TabIndex = 6
        '
        'lblFgColor
        '
        Me.lblFgColor.Location = New System.Drawing.Point(11, 100)
        Me.lblFgColor.Name = "lblFgColor"
        Me.lblFgColor.Size = New System.Drawing.Size(44, 13)
        Me.lblFgColor.TabIndex = 7
        Me.lblFgColor.Text = "Fg Color:"
        '
        'frmAddUser
        '
        Me.AcceptButton = Me.btnAdd
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(267, 183)
        Me.Controls.Add(Me.lblFgColor)
        Me.Controls.Add(Me.txtFgColor)
        Me.Controls.Add(Me.lblBgColor)
        Me.Controls.Add(Me.txtBgColor)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.lblUsername)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAddUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Adding a friend..."
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBgColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFgColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUsername As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtBgColor As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents lblBgColor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFgColor As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents lblFgColor As DevExpress.XtraEditors.LabelControl
End Class
