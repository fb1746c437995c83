<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPollScale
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
        Me.lblStart = New DevExpress.XtraEditors.LabelControl
        Me.spnStart = New DevExpress.XtraEditors.SpinEdit
        Me.lblEnd = New DevExpress.XtraEditors.LabelControl
        Me.spnEnd = New DevExpress.XtraEditors.SpinEdit
        Me.lblInterval = New DevExpress.XtraEditors.LabelControl
        Me.spnInterval = New DevExpress.XtraEditors.SpinEdit
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.txtXML = New DevExpress.XtraEditors.TextEdit
        CType(Me.txtQuestion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnEnd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnInterval.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'lblStart
        '
        Me.lblStart.Location = New System.Drawing.Point(8, 42)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(28, 13)
        Me.lblStart.TabIndex = 2
        Me.lblStart.Text = "Start:"
        '
        'spnStart
        '
        Me.spnStart.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnStart.Location = New System.Drawing.Point(61, 39)
        Me.spnStart.Name = "spnStart"
        Me.spnStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.spnStart.Size = New System.Drawing.Size(100, 20)
        Me.spnStart.TabIndex = 3
        '
        'lblEnd
        '
        Me.lblEnd.Location = New System.Drawing.Point(8, 74)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(22, 13)
        Me.lblEnd.TabIndex = 4
        Me.lblEnd.Text = "End:"
        '
        'spnEnd
        '
        Me.spnEnd.EditValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.spnEnd.Location = New System.Drawing.Point(61, 71)
        Me.spnEnd.Name = "spnEnd"
        Me.spnEnd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.spnEnd.Size = New System.Drawing.Size(100, 20)
        Me.spnEnd.TabIndex = 5
        '
        'lblInterval
        '
        Me.lblInterval.Location = New System.Drawing.Point(8, 106)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(42, 13)
        Me.lblInterval.TabIndex = 6
        Me.lblInterval.Text = "Interval:"
        '
        'spnInterval
        '
        Me.spnInterval.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnInterval.Location = New System.Drawing.Point(61, 103)
        Me.spnInterval.Name = "spnInterval"
        Me.spnInterval.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.spnInterval.Properties.MaxValue = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.spnInterval.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnInterval.Size = New System.Drawing.Size(100, 20)
        Me.spnInterval.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(179, 141)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "Ok"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(360, 141)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        '
        'txtXML
        '
        Me.txtXML.Location = New System.Drawing.Point(186, 39)
        Me.txtXML.Name = "txtXML"
        Me.txtXML.Size = New System.Drawing.Size(100, 20)
        Me.txtXML.TabIndex = 10
        Me.txtXML.TabStop = False
        Me.txtXML.Visible = False
        '
        'frmPollScale
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(624, 178)
        Me.Controls.Add(Me.txtXML)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.spnInterval)
        Me.Controls.Add(Me.lblInterval)
        Me.Controls.Add(Me.spnEnd)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.spnStart)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.txtQuestion)
        Me.Controls.Add(Me.lblQuestion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmPollScale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scale"
        CType(Me.txtQuestion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnEnd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnInterval.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtXML.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblQuestion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtQuestion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblStart As DevExpress.XtraEditors.LabelControl
    Friend WithEvents spnStart As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblEnd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents spnEnd As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblInterval As DevExpress.XtraEditors.LabelControl
    Friend WithEvents spnInterval As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtXML As DevExpress.XtraEditors.TextEdit
End Class
