<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPoll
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
        Me.lblVote = New DevExpress.XtraEditors.LabelControl
        Me.lblView = New DevExpress.XtraEditors.LabelControl
        Me.cboVote = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cboView = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblName = New DevExpress.XtraEditors.LabelControl
        Me.txtName = New DevExpress.XtraEditors.TextEdit
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton
        Me.grdQuestions = New System.Windows.Forms.DataGridView
        Me.colQuestion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colXML = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton
        Me.btnUp = New DevExpress.XtraEditors.SimpleButton
        Me.btnDown = New DevExpress.XtraEditors.SimpleButton
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.txtPollCode = New DevExpress.XtraEditors.TextEdit
        CType(Me.cboVote.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboView.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdQuestions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPollCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVote
        '
        Me.lblVote.Location = New System.Drawing.Point(12, 42)
        Me.lblVote.Name = "lblVote"
        Me.lblVote.Size = New System.Drawing.Size(122, 13)
        Me.lblVote.TabIndex = 0
        Me.lblVote.Text = "Who can vote in this poll?"
        '
        'lblView
        '
        Me.lblView.Location = New System.Drawing.Point(269, 42)
        Me.lblView.Name = "lblView"
        Me.lblView.Size = New System.Drawing.Size(281, 13)
        Me.lblView.TabIndex = 1
        Me.lblView.Text = "Who can view text entry responses and voters in this poll?"
        '
        'cboVote
        '
        Me.cboVote.Location = New System.Drawing.Point(149, 39)
        Me.cboVote.Name = "cboVote"
        Me.cboVote.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboVote.Properties.DropDownRows = 2
        Me.cboVote.Properties.Items.AddRange(New Object() {"All", "Friends"})
        Me.cboVote.Size = New System.Drawing.Size(100, 20)
        Me.cboVote.TabIndex = 2
        '
        'cboView
        '
        Me.cboView.Location = New System.Drawing.Point(572, 39)
        Me.cboView.Name = "cboView"
        Me.cboView.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboView.Properties.DropDownRows = 3
        Me.cboView.Properties.Items.AddRange(New Object() {"All", "Friends", "Just Me"})
        Me.cboView.Size = New System.Drawing.Size(100, 20)
        Me.cboView.TabIndex = 3
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(12, 12)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(99, 13)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "Poll Name (optional):"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(149, 9)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(523, 20)
        Me.txtName.TabIndex = 1
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(12, 335)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "Add"
        '
        'grdQuestions
        '
        Me.grdQuestions.AllowUserToAddRows = False
        Me.grdQuestions.AllowUserToDeleteRows = False
        Me.grdQuestions.AllowUserToResizeColumns = False
        Me.grdQuestions.AllowUserToResizeRows = False
        Me.grdQuestions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQuestions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colQuestion, Me.colType, Me.colXML})
        Me.grdQuestions.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdQuestions.Location = New System.Drawing.Point(12, 74)
        Me.grdQuestions.Name = "grdQuestions"
        Me.grdQuestions.ReadOnly = True
        Me.grdQuestions.RowHeadersVisible = False
        Me.grdQuestions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdQuestions.Size = New System.Drawing.Size(660, 255)
        Me.grdQuestions.TabIndex = 6
        '
        'colQuestion
        '
        Me.colQuestion.HeaderText = "Question"
        Me.colQuestion.Name = "colQuestion"
        Me.colQuestion.ReadOnly = True
        Me.colQuestion.Width = 525
        '
        'colType
        '
        Me.colType.HeaderText = "Type"
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        '
        'colXML
        '
        Me.colXML.HeaderText = ""
        Me.colXML.Name = "colXML"
        Me.colXML.ReadOnly = True
        Me.colXML.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(111, 335)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 7
        Me.btnEdit.Text = "Edit"
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(207, 335)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(75, 23)
        Me.btnUp.TabIndex = 8
        Me.btnUp.Text = "Move Up"
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(303, 335)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(75, 23)
        Me.btnDown.TabIndex = 9
        Me.btnDown.Text = "Move Down"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(403, 335)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = "Delete"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(502, 335)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 11
        Me.btnOk.Text = "Ok"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(597, 335)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        '
        'txtPollCode
        '
        Me.txtPollCode.Location = New System.Drawing.Point(118, 9)
        Me.txtPollCode.Name = "txtPollCode"
        Me.txtPollCode.Size = New System.Drawing.Size(25, 20)
        Me.txtPollCode.TabIndex = 13
        Me.txtPollCode.TabStop = False
        Me.txtPollCode.Visible = False
        '
        'frmPoll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 366)
        Me.Controls.Add(Me.txtPollCode)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.grdQuestions)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.cboView)
        Me.Controls.Add(Me.cboVote)
        Me.Controls.Add(Me.lblView)
        Me.Controls.Add(Me.lblVote)
        Me.Name = "frmPoll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Poll"
        CType(Me.cboVote.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboView.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdQuestions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPollCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVote As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblView As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboVote As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboView As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdQuestions As System.Windows.Forms.DataGridView
    Friend WithEvents btnEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colQuestion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colXML As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtPollCode As DevExpress.XtraEditors.TextEdit
End Class
