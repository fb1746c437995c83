<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWeb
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWeb))
        Me.panControls = New DevExpress.XtraEditors.PanelControl
        Me.txtUrl = New DevExpress.XtraEditors.TextEdit
        Me.btnStop = New DevExpress.XtraEditors.SimpleButton
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton
        Me.btnForward = New DevExpress.XtraEditors.SimpleButton
        Me.btnBack = New DevExpress.XtraEditors.SimpleButton
        Me.webBrowser = New System.Windows.Forms.WebBrowser
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.lblWebSite = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.panControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panControls.SuspendLayout()
        CType(Me.txtUrl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'panControls
        '
        Me.panControls.Controls.Add(Me.txtUrl)
        Me.panControls.Controls.Add(Me.btnStop)
        Me.panControls.Controls.Add(Me.btnRefresh)
        Me.panControls.Controls.Add(Me.btnForward)
        Me.panControls.Controls.Add(Me.btnBack)
        Me.panControls.Dock = System.Windows.Forms.DockStyle.Top
        Me.panControls.Location = New System.Drawing.Point(0, 0)
        Me.panControls.Name = "panControls"
        Me.panControls.Size = New System.Drawing.Size(968, 44)
        Me.panControls.TabIndex = 0
        '
        'txtUrl
        '
        Me.txtUrl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrl.Location = New System.Drawing.Point(172, 12)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtUrl.Properties.Appearance.Options.UseBackColor = True
        Me.txtUrl.Properties.ReadOnly = True
        Me.txtUrl.Size = New System.Drawing.Size(784, 20)
        Me.txtUrl.TabIndex = 4
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(131, 12)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(35, 23)
        Me.btnStop.TabIndex = 3
        Me.btnStop.Text = "Stop"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(90, 12)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(35, 23)
        Me.btnRefresh.TabIndex = 2
        Me.btnRefresh.Text = "Ref"
        '
        'btnForward
        '
        Me.btnForward.Location = New System.Drawing.Point(49, 12)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(35, 23)
        Me.btnForward.TabIndex = 1
        Me.btnForward.Text = "Fwd"
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(8, 12)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(35, 23)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "Back"
        '
        'webBrowser
        '
        Me.webBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webBrowser.Location = New System.Drawing.Point(0, 44)
        Me.webBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webBrowser.Name = "webBrowser"
        Me.webBrowser.ScriptErrorsSuppressed = True
        Me.webBrowser.Size = New System.Drawing.Size(968, 542)
        Me.webBrowser.TabIndex = 1
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblWebSite})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 564)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(968, 22)
        Me.StatusStrip.TabIndex = 2
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'lblWebSite
        '
        Me.lblWebSite.Name = "lblWebSite"
        Me.lblWebSite.Size = New System.Drawing.Size(0, 17)
        '
        'frmWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(968, 586)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.webBrowser)
        Me.Controls.Add(Me.panControls)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWeb"
        CType(Me.panControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panControls.ResumeLayout(False)
        CType(Me.txtUrl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panControls As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnBack As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtUrl As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnStop As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnForward As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents webBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents lblWebSite As System.Windows.Forms.ToolStripStatusLabel
End Class
