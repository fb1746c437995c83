<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPollText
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
        Me.lblSize = New DevExpress.XtraEditors.LabelControl
        Me.spnSize = New DevExpress.XtraEditors.SpinEdit
        Me.lblMaxLength = New DevExpress.XtraEditors.LabelControl
        Me.spnMaxLength = New DevExpress.XtraEditors.SpinEdit
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.txtXML = New DevExpress.XtraEditors.TextEdit
        CType(Me.txtQuestion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnMaxLength.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'lblSize
        '
        Me.lblSize.Location = New System.Drawing.Point(8, 43)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(23, 13)
        Me.lblSize.TabIndex = 2
        Me.lblSize.Text = "Size:"
        '
        'spnSize
        '
        Me.spnSize.EditValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.spnSize.Location = New System.Drawing.Point(61, 40)
        Me.spnSize.Name = "spnSize"
        Me.spnSize.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.spnSize.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.spnSize.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnSize.Size = New System.Drawing.Size(100, 20)
        Me.spnSize.TabIndex = 3
        '
        'lblMaxLength
        '
        Me.lblMaxLength.Location = New System.Drawing.Point(195, 43)
        Me.lblMaxLength.Name = "lblMaxLength"
        Me.lblMaxLength.Size = New System.Drawing.Size(64, 13)
        Me.lblMaxLength.TabIndex = 4
        Me.lblMaxLength.Text = "Max. Length:"
        '
        'spnMaxLength
        '
        Me.spnMaxLength.EditValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.spnMaxLength.Location = New System.Drawing.Point(265, 40)
        Me.spnMaxLength.Name = "spnMaxLength"
        Me.spnMaxLength.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.spnMaxLength.Properties.MaxValue = New Decimal(New Integer() {255, 0, 0, 0})
        Me.spnMaxLength.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnMaxLength.Size = New System.Drawing.Size(100, 20)
        Me.spnMaxLength.TabIndex = 5
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(187, 75)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "Ok"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(366, 75)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        '
        'txtXML
        '
        Me.txtXML.Location = New System.Drawing.Point(400, 39)
        Me.txtXML.Name = "txtXML"
        Me.txtXML.Size = New System.Drawing.Size(100, 20)
        Me.txtXML.TabIndex = 8
        Me.txtXML.TabStop = False
        Me.txtXML.Visible = False
        '
        'frmPollText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 114)
        Me.Controls.Add(Me.txtXML)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.spnMaxLength)
        Me.Controls.Add(Me.lblMaxLength)
        Me.Controls.Add(Me.spnSize)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.txtQuestion)
        Me.Controls.Add(Me.lblQuestion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmPollText"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Text Entry"
        CType(Me.txtQuestion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnMaxLength.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtXML.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblQuestion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtQuestion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSize As DevExpress.XtraEditors.LabelControl
    Friend WithEvents spnSize As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblMaxLength As DevExpress.XtraEditors.LabelControl
    Friend WithEvents spnMaxLength As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtXML As DevExpress.XtraEditors.TextEdit
End Class
