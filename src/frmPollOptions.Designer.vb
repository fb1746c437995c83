<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPollOptions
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
        Me.lblQuestion = New DevExpress.XtraEditors.LabelControl
        Me.txtQuestion = New DevExpress.XtraEditors.TextEdit
        Me.lblOptions = New DevExpress.XtraEditors.LabelControl
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.grdOptions = New System.Windows.Forms.DataGridView
        Me.colOption = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton
        Me.btnUp = New DevExpress.XtraEditors.SimpleButton
        Me.btnDown = New DevExpress.XtraEditors.SimpleButton
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.txtXML = New DevExpress.XtraEditors.TextEdit
        CType(Me.txtQuestion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtXML.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblQuestion
        '
        Me.lblQuestion.Location = New System.Drawing.Point(8, 10)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(47, 13)
        Me.lblQuestion.TabIndex = 0
        Me.lblQuestion.Text = "Question:"
        '
        'txtQuestion
        '
        Me.txtQuestion.Location = New System.Drawing.Point(61, 7)
        Me.txtQuestion.Name = "txtQuestion"
        Me.txtQuestion.Size = New System.Drawing.Size(551, 20)
        Me.txtQuestion.TabIndex = 1
        '
        'lblOptions
        '
        Me.lblOptions.Location = New System.Drawing.Point(8, 42)
        Me.lblOptions.Name = "lblOptions"
        Me.lblOptions.Size = New System.Drawing.Size(41, 13)
        Me.lblOptions.TabIndex = 2
        Me.lblOptions.Text = "Options:"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(191, 244)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "Ok"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(358, 244)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'grdOptions
        '
        Me.grdOptions.AllowUserToAddRows = False
        Me.grdOptions.AllowUserToDeleteRows = False
        Me.grdOptions.AllowUserToResizeColumns = False
        Me.grdOptions.AllowUserToResizeRows = False
        Me.grdOptions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOptions.ColumnHeadersVisible = False
        Me.grdOptions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOption})
        Me.grdOptions.Location = New System.Drawing.Point(61, 47)
        Me.grdOptions.Name = "grdOptions"
        Me.grdOptions.ReadOnly = True
        Me.grdOptions.RowHeadersVisible = False
        Me.grdOptions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOptions.Size = New System.Drawing.Size(240, 191)
        Me.grdOptions.TabIndex = 6
        '
        'colOption
        '
        Me.colOption.HeaderText = ""
        Me.colOption.Name = "colOption"
        Me.colOption.ReadOnly = True
        Me.colOption.Width = 200
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(358, 47)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 7
        Me.btnAdd.Text = "Add"
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(358, 85)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(75, 23)
        Me.btnUp.TabIndex = 8
        Me.btnUp.Text = "Move Up"
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(358, 123)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(75, 23)
        Me.btnDown.TabIndex = 9
        Me.btnDown.Text = "Move Down"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(358, 161)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = "Delete"
        '
        'txtXML
        '
        Me.txtXML.Location = New System.Drawing.Point(457, 46)
        Me.txtXML.Name = "txtXML"
        Me.txtXML.Size = New System.Drawing.Size(100, 20)
        Me.txtXML.TabIndex = 11
        Me.txtXML.TabStop = False
        Me.txtXML.Visible = False
        '
        'frmPollOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 279)
        Me.Controls.Add(Me.txtXML)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.grdOptions)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblOptions)
        Me.Controls.Add(Me.txtQuestion)
        Me.Controls.Add(Me.lblQuestion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmPollOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.txtQuestion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtXML.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblQuestion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtQuestion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblOptions As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdOptions As System.Windows.Forms.DataGridView
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colOption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtXML As DevExpress.XtraEditors.TextEdit
End Class
