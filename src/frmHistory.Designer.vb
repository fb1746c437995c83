<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHistory))
        Me.lblDownload = New DevExpress.XtraEditors.LabelControl
        Me.lblLast = New DevExpress.XtraEditors.LabelControl
        Me.txtLast = New DevExpress.XtraEditors.SpinEdit
        Me.chkBeforeDate = New DevExpress.XtraEditors.CheckEdit
        Me.dtpBeforeDate = New DevExpress.XtraEditors.DateEdit
        Me.btnGetList = New DevExpress.XtraEditors.SimpleButton
        Me.lstEvents = New DevExpress.XtraEditors.ListBoxControl
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        CType(Me.txtLast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBeforeDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpBeforeDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpBeforeDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDownload
        '
        Me.lblDownload.Location = New System.Drawing.Point(8, 10)
        Me.lblDownload.Name = "lblDownload"
        Me.lblDownload.Size = New System.Drawing.Size(99, 13)
        Me.lblDownload.TabIndex = 0
        Me.lblDownload.Text = "Entries to download:"
        '
        'lblLast
        '
        Me.lblLast.Location = New System.Drawing.Point(8, 38)
        Me.lblLast.Name = "lblLast"
        Me.lblLast.Size = New System.Drawing.Size(24, 13)
        Me.lblLast.TabIndex = 1
        Me.lblLast.Text = "Last:"
        '
        'txtLast
        '
        Me.txtLast.EditValue = New Decimal(New Integer() {20, 0, 0, 0})
        Me.txtLast.Location = New System.Drawing.Point(38, 34)
        Me.txtLast.Name = "txtLast"
        Me.txtLast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLast.Properties.MaxValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.txtLast.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtLast.Size = New System.Drawing.Size(55, 20)
        Me.txtLast.TabIndex = 2
        '
        'chkBeforeDate
        '
        Me.chkBeforeDate.Location = New System.Drawing.Point(112, 35)
        Me.chkBeforeDate.Name = "chkBeforeDate"
        Me.chkBeforeDate.Properties.Caption = "Before:"
        Me.chkBeforeDate.Size = New System.Drawing.Size(61, 19)
        Me.chkBeforeDate.TabIndex = 3
        '
        'dtpBeforeDate
        '
        Me.dtpBeforeDate.EditValue = Nothing
        Me.dtpBeforeDate.Enabled = False
        Me.dtpBeforeDate.Location = New System.Drawing.Point(179, 34)
        Me.dtpBeforeDate.Name = "dtpBeforeDate"
        Me.dtpBeforeDate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        Me.dtpBeforeDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpBeforeDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtpBeforeDate.Size = New System.Drawing.Size(136, 20)
        Me.dtpBeforeDate.TabIndex = 4
        '
        'btnGetList
        '
        Me.btnGetList.Location = New System.Drawing.Point(336, 31)
        Me.btnGetList.Name = "btnGetList"
        Me.btnGetList.Size = New System.Drawing.Size(75, 23)
        Me.btnGetList.TabIndex = 5
        Me.btnGetList.Text = "Get List"
        '
        'lstEvents
        '
        Me.lstEvents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstEvents.Location = New System.Drawing.Point(10, 67)
        Me.lstEvents.Name = "lstEvents"
        Me.lstEvents.Size = New System.Drawing.Size(494, 261)
        Me.lstEvents.TabIndex = 6
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(8, 334)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 7
        Me.btnEdit.Text = "Edit"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(98, 334)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 8
        Me.btnDelete.Text = "Delete"
        '
        'frmHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 368)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.lstEvents)
        Me.Controls.Add(Me.btnGetList)
        Me.Controls.Add(Me.dtpBeforeDate)
        Me.Controls.Add(Me.chkBeforeDate)
        Me.Controls.Add(Me.txtLast)
        Me.Controls.Add(Me.lblLast)
        Me.Controls.Add(Me.lblDownload)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHistory"
        Me.Text = "Journal History"
        CType(Me.txtLast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBeforeDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpBeforeDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpBeforeDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDownload As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLast As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLast As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkBeforeDate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents dtpBeforeDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents btnGetList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lstEvents As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents btnEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
End Class
