<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPost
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPost))
        Me.lblSubject = New DevExpress.XtraEditors.LabelControl
        Me.txtSubject = New DevExpress.XtraEditors.TextEdit
        Me.txtPost = New DevExpress.XtraEditors.MemoEdit
        Me.cboUserPics = New DevExpress.XtraEditors.ComboBoxEdit
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.btnPost = New DevExpress.XtraEditors.SimpleButton
        Me.lblMood = New DevExpress.XtraEditors.LabelControl
        Me.cboMood = New DevExpress.XtraEditors.ComboBoxEdit
        Me.imgUserPics = New DevExpress.XtraEditors.PictureEdit
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnBold = New System.Windows.Forms.ToolStripButton
        Me.btnItalic = New System.Windows.Forms.ToolStripButton
        Me.btnUnderline = New System.Windows.Forms.ToolStripButton
        Me.btnStrikeout = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.sbtUsers = New System.Windows.Forms.ToolStripSplitButton
        Me.sbtCommunities = New System.Windows.Forms.ToolStripSplitButton
        Me.sbtLjCuts = New System.Windows.Forms.ToolStripSplitButton
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCutText = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCutEnd = New System.Windows.Forms.ToolStripMenuItem
        Me.btnLinks = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.lblJournal = New System.Windows.Forms.ToolStripLabel
        Me.cboJournal = New System.Windows.Forms.ToolStripComboBox
        Me.lblSecurity = New DevExpress.XtraEditors.LabelControl
        Me.lblScreenReplies = New DevExpress.XtraEditors.LabelControl
        Me.cboScreenReplies = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblAdult = New DevExpress.XtraEditors.LabelControl
        Me.cboAdult = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cboOptions = New DevExpress.XtraEditors.CheckedComboBoxEdit
        Me.lblOptions = New DevExpress.XtraEditors.LabelControl
        Me.chkBackdate = New DevExpress.XtraEditors.CheckEdit
        Me.dtpBackdate = New DevExpress.XtraEditors.DateEdit
        Me.lblTags = New DevExpress.XtraEditors.LabelControl
        Me.cboTags = New DevExpress.XtraEditors.MemoExEdit
        Me.popContainer = New DevExpress.XtraEditors.PopupContainerControl
        Me.lblGroups = New DevExpress.XtraEditors.LabelControl
        Me.lblSecurityLevel = New DevExpress.XtraEditors.LabelControl
        Me.lstGroups = New DevExpress.XtraEditors.CheckedListBoxControl
        Me.radSecurity = New DevExpress.XtraEditors.RadioGroup
        Me.cboSecurity = New DevExpress.XtraEditors.PopupContainerEdit
        Me.btnPoll = New System.Windows.Forms.ToolStripButton
        CType(Me.txtSubject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUserPics.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMood.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUserPics.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.cboScreenReplies.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAdult.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOptions.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBackdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpBackdate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpBackdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTags.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popContainer.SuspendLayout()
        CType(Me.lstGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radSecurity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSecurity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSubject
        '
        Me.lblSubject.Location = New System.Drawing.Point(10, 39)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(40, 13)
        Me.lblSubject.TabIndex = 0
        Me.lblSubject.Text = "Subject:"
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubject.Location = New System.Drawing.Point(56, 36)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Properties.MaxLength = 255
        Me.txtSubject.Size = New System.Drawing.Size(522, 20)
        Me.txtSubject.TabIndex = 1
        '
        'txtPost
        '
        Me.txtPost.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPost.Location = New System.Drawing.Point(10, 62)
        Me.txtPost.Name = "txtPost"
        Me.txtPost.Properties.MaxLength = 65535
        Me.txtPost.Size = New System.Drawing.Size(568, 323)
        Me.txtPost.TabIndex = 2
        '
        'cboUserPics
        '
        Me.cboUserPics.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboUserPics.Location = New System.Drawing.Point(10, 506)
        Me.cboUserPics.Name = "cboUserPics"
        Me.cboUserPics.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboUserPics.Properties.DropDownRows = 20
        Me.cboUserPics.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboUserPics.Size = New System.Drawing.Size(100, 20)
        Me.cboUserPics.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(503, 503)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Cancel"
        '
        'btnPost
        '
        Me.btnPost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPost.Location = New System.Drawing.Point(422, 503)
        Me.btnPost.Name = "btnPost"
        Me.btnPost.Size = New System.Drawing.Size(75, 23)
        Me.btnPost.TabIndex = 12
        Me.btnPost.Text = "Post"
        '
        'lblMood
        '
        Me.lblMood.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblMood.Location = New System.Drawing.Point(128, 409)
        Me.lblMood.Name = "lblMood"
        Me.lblMood.Size = New System.Drawing.Size(70, 13)
        Me.lblMood.TabIndex = 8
        Me.lblMood.Text = "Current Mood:"
        '
        'cboMood
        '
        Me.cboMood.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cboMood.Location = New System.Drawing.Point(207, 406)
        Me.cboMood.Name = "cboMood"
        Me.cboMood.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboMood.Properties.DropDownRows = 20
        Me.cboMood.Properties.Sorted = True
        Me.cboMood.Size = New System.Drawing.Size(138, 20)
        Me.cboMood.TabIndex = 4
        '
        'imgUserPics
        '
        Me.imgUserPics.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.imgUserPics.Location = New System.Drawing.Point(10, 400)
        Me.imgUserPics.Name = "imgUserPics"
        Me.imgUserPics.Size = New System.Drawing.Size(100, 100)
        Me.imgUserPics.TabIndex = 10
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnBold, Me.btnItalic, Me.btnUnderline, Me.btnStrikeout, Me.ToolStripSeparator1, Me.sbtUsers, Me.sbtCommunities, Me.sbtLjCuts, Me.btnLinks, Me.btnPoll, Me.ToolStripSeparator2, Me.lblJournal, Me.cboJournal})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(590, 25)
        Me.ToolStrip1.TabIndex = 11
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnBold
        '
        Me.btnBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnBold.Image = CType(resources.GetObject("btnBold.Image"), System.Drawing.Image)
        Me.btnBold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBold.Name = "btnBold"
        Me.btnBold.Size = New System.Drawing.Size(23, 22)
        Me.btnBold.Text = "B"
        Me.btnBold.ToolTipText = "Bold"
        '
        'btnItalic
        '
        Me.btnItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnItalic.Image = CType(resources.GetObject("btnItalic.Image"), System.Drawing.Image)
        Me.btnItalic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnItalic.Name = "btnItalic"
        Me.btnItalic.Size = New System.Drawing.Size(23, 22)
        Me.btnItalic.Text = "I"
        Me.btnItalic.ToolTipText = "Italics"
        '
        'btnUnderline
        '
        Me.btnUnderline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnUnderline.Image = CType(resources.GetObject("btnUnderline.Image"), System.Drawing.Image)
        Me.btnUnderline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUnderline.Name = "btnUnderline"
        Me.btnUnderline.Size = New System.Drawing.Size(23, 22)
        Me.btnUnderline.Text = "U"
        Me.btnUnderline.ToolTipText = "Underline"
        '
        'btnStrikeout
        '
        Me.btnStrikeout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnStrikeout.Image = CType(resources.GetObject("btnStrikeout.Image"), System.Drawing.Image)
        Me.btnStrikeout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnStrikeout.Name = "btnStrikeout"
        Me.btnStrikeout.Size = New System.Drawing.Size(23, 22)
        Me.btnStrikeout.Text = "S"
        Me.btnStrikeout.ToolTipText = "Strike-through"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'sbtUsers
        '
        Me.sbtUsers.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbtUsers.Image = CType(resources.GetObject("sbtUsers.Image"), System.Drawing.Image)
        Me.sbtUsers.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbtUsers.Name = "sbtUsers"
        Me.sbtUsers.Size = New System.Drawing.Size(51, 22)
        Me.sbtUsers.Text = "Users"
        Me.sbtUsers.ToolTipText = "<lj user="""">"
        '
        'sbtCommunities
        '
        Me.sbtCommunities.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbtCommunities.Image = CType(resources.GetObject("sbtCommunities.Image"), System.Drawing.Image)
        Me.sbtCommunities.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbtCommunities.Name = "sbtCommunities"
        Me.sbtCommunities.Size = New System.Drawing.Size(95, 22)
        Me.sbtCommunities.Text = "Communities"
        Me.sbtCommunities.ToolTipText = "<lj comm="""">"
        '
        'sbtLjCuts
        '
        Me.sbtLjCuts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sbtLjCuts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCut, Me.mnuCutText, Me.mnuCutEnd})
        Me.sbtLjCuts.Image = CType(resources.GetObject("sbtLjCuts.Image"), System.Drawing.Image)
        Me.sbtLjCuts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbtLjCuts.Name = "sbtLjCuts"
        Me.sbtLjCuts.Size = New System.Drawing.Size(62, 22)
        Me.sbtLjCuts.Text = "LJ-Cuts"
        '
        'mnuCut
        '
        Me.mnuCut.Name = "mnuCut"
        Me.mnuCut.Size = New System.Drawing.Size(177, 22)
        Me.mnuCut.Text = "Begin LJ-Cut"
        '
        'mnuCutText
        '
        Me.mnuCutText.Name = "mnuCutText"
        Me.mnuCutText.Size = New System.Drawing.Size(177, 22)
        Me.mnuCutText.Text = "Begin LJ-Cut w/text"
        '
        'mnuCutEnd
        '
        Me.mnuCutEnd.Name = "mnuCutEnd"
        Me.mnuCutEnd.Size = New System.Drawing.Size(177, 22)
        Me.mnuCutEnd.Text = "End LJ-Cut"
        '
        'btnLinks
        '
        Me.btnLinks.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnLinks.Image = CType(resources.GetObject("btnLinks.Image"), System.Drawing.Image)
        Me.btnLinks.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLinks.Name = "btnLinks"
        Me.btnLinks.Size = New System.Drawing.Size(38, 22)
        Me.btnLinks.Text = "Links"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'lblJournal
        '
        Me.lblJournal.Name = "lblJournal"
        Me.lblJournal.Size = New System.Drawing.Size(48, 22)
        Me.lblJournal.Text = "Journal:"
        '
        'cboJournal
        '
        Me.cboJournal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJournal.MaxDropDownItems = 20
        Me.cboJournal.Name = "cboJournal"
        Me.cboJournal.Size = New System.Drawing.Size(121, 25)
        Me.cboJournal.ToolTipText = "Your journal and the communities to which you can post"
        '
        'lblSecurity
        '
        Me.lblSecurity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSecurity.Location = New System.Drawing.Point(399, 409)
        Me.lblSecurity.Name = "lblSecurity"
        Me.lblSecurity.Size = New System.Drawing.Size(43, 13)
        Me.lblSecurity.TabIndex = 12
        Me.lblSecurity.Text = "Security:"
        '
        'lblScreenReplies
        '
        Me.lblScreenReplies.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScreenReplies.Location = New System.Drawing.Point(368, 439)
        Me.lblScreenReplies.Name = "lblScreenReplies"
        Me.lblScreenReplies.Size = New System.Drawing.Size(74, 13)
        Me.lblScreenReplies.TabIndex = 14
        Me.lblScreenReplies.Text = "Screen Replies:"
        '
        'cboScreenReplies
        '
        Me.cboScreenReplies.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboScreenReplies.EditValue = "<default>"
        Me.cboScreenReplies.Location = New System.Drawing.Point(451, 436)
        Me.cboScreenReplies.Name = "cboScreenReplies"
        Me.cboScreenReplies.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboScreenReplies.Properties.Items.AddRange(New Object() {"<default>", "No Screening", "Screen Anonymous", "Screen Non-Friends", "Screen All"})
        Me.cboScreenReplies.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboScreenReplies.Size = New System.Drawing.Size(127, 20)
        Me.cboScreenReplies.TabIndex = 10
        '
        'lblAdult
        '
        Me.lblAdult.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdult.Location = New System.Drawing.Point(371, 470)
        Me.lblAdult.Name = "lblAdult"
        Me.lblAdult.Size = New System.Drawing.Size(71, 13)
        Me.lblAdult.TabIndex = 16
        Me.lblAdult.Text = "Adult Content:"
        '
        'cboAdult
        '
        Me.cboAdult.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboAdult.EditValue = "<default>"
        Me.cboAdult.Location = New System.Drawing.Point(451, 467)
        Me.cboAdult.Name = "cboAdult"
        Me.cboAdult.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboAdult.Properties.Items.AddRange(New Object() {"<default>", "none", "concepts", "explicit"})
        Me.cboAdult.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboAdult.Size = New System.Drawing.Size(127, 20)
        Me.cboAdult.TabIndex = 11
        '
        'cboOptions
        '
        Me.cboOptions.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cboOptions.EditValue = ""
        Me.cboOptions.Location = New System.Drawing.Point(178, 506)
        Me.cboOptions.Name = "cboOptions"
        Me.cboOptions.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboOptions.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("Screen comments"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("Comments disabled"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("Don't e-mail comments"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("Auto-format disabled")})
        Me.cboOptions.Properties.PopupSizeable = False
        Me.cboOptions.Properties.SelectAllItemVisible = False
        Me.cboOptions.Properties.ShowPopupCloseButton = False
        Me.cboOptions.Size = New System.Drawing.Size(167, 20)
        Me.cboOptions.TabIndex = 8
        Me.cboOptions.ToolTip = "Click here for more options..."
        '
        'lblOptions
        '
        Me.lblOptions.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblOptions.Location = New System.Drawing.Point(128, 509)
        Me.lblOptions.Name = "lblOptions"
        Me.lblOptions.Size = New System.Drawing.Size(41, 13)
        Me.lblOptions.TabIndex = 19
        Me.lblOptions.Text = "Options:"
        '
        'chkBackdate
        '
        Me.chkBackdate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkBackdate.Location = New System.Drawing.Point(126, 467)
        Me.chkBackdate.Name = "chkBackdate"
        Me.chkBackdate.Properties.Caption = "Backdated:"
        Me.chkBackdate.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkBackdate.Size = New System.Drawing.Size(75, 19)
        Me.chkBackdate.TabIndex = 6
        '
        'dtpBackdate
        '
        Me.dtpBackdate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.dtpBackdate.EditValue = Nothing
        Me.dtpBackdate.Enabled = False
        Me.dtpBackdate.Location = New System.Drawing.Point(207, 467)
        Me.dtpBackdate.Name = "dtpBackdate"
        Me.dtpBackdate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        Me.dtpBackdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpBackdate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtpBackdate.Size = New System.Drawing.Size(138, 20)
        Me.dtpBackdate.TabIndex = 7
        '
        'lblTags
        '
        Me.lblTags.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblTags.Location = New System.Drawing.Point(128, 439)
        Me.lblTags.Name = "lblTags"
        Me.lblTags.Size = New System.Drawing.Size(27, 13)
        Me.lblTags.TabIndex = 22
        Me.lblTags.Text = "Tags:"
        '
        'cboTags
        '
        Me.cboTags.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cboTags.EnterMoveNextControl = True
        Me.cboTags.Location = New System.Drawing.Point(207, 436)
        Me.cboTags.Name = "cboTags"
        Me.cboTags.Properties.AcceptsReturn = False
        Me.cboTags.Properties.AcceptsTab = False
        Me.cboTags.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTags.Properties.MaxLength = 255
        Me.cboTags.Properties.ShowIcon = False
        Me.cboTags.Size = New System.Drawing.Size(138, 20)
        Me.cboTags.TabIndex = 5
        Me.cboTags.ToolTip = "Click here to enter tags..."
        '
        'popContainer
        '
        Me.popContainer.Controls.Add(Me.lblGroups)
        Me.popContainer.Controls.Add(Me.lblSecurityLevel)
        Me.popContainer.Controls.Add(Me.lstGroups)
        Me.popContainer.Controls.Add(Me.radSecurity)
        Me.popContainer.Location = New System.Drawing.Point(128, 110)
        Me.popContainer.Name = "popContainer"
        Me.popContainer.Size = New System.Drawing.Size(249, 149)
        Me.popContainer.TabIndex = 23
        '
        'lblGroups
        '
        Me.lblGroups.Location = New System.Drawing.Point(134, 15)
        Me.lblGroups.Name = "lblGroups"
        Me.lblGroups.Size = New System.Drawing.Size(72, 13)
        Me.lblGroups.TabIndex = 3
        Me.lblGroups.Text = "Friends Groups"
        '
        'lblSecurityLevel
        '
        Me.lblSecurityLevel.Location = New System.Drawing.Point(21, 15)
        Me.lblSecurityLevel.Name = "lblSecurityLevel"
        Me.lblSecurityLevel.Size = New System.Drawing.Size(67, 13)
        Me.lblSecurityLevel.TabIndex = 2
        Me.lblSecurityLevel.Text = "Security Level"
        '
        'lstGroups
        '
        Me.lstGroups.Enabled = False
        Me.lstGroups.Location = New System.Drawing.Point(115, 35)
        Me.lstGroups.Name = "lstGroups"
        Me.lstGroups.Size = New System.Drawing.Size(120, 95)
        Me.lstGroups.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.lstGroups.TabIndex = 1
        '
        'radSecurity
        '
        Me.radSecurity.EditValue = "public"
        Me.radSecurity.Location = New System.Drawing.Point(12, 34)
        Me.radSecurity.Name = "radSecurity"
        Me.radSecurity.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("public", "Public"), New DevExpress.XtraEditors.Controls.RadioGroupItem("private", "Private"), New DevExpress.XtraEditors.Controls.RadioGroupItem("friends", "Friends"), New DevExpress.XtraEditors.Controls.RadioGroupItem("usemask", "Custom")})
        Me.radSecurity.Size = New System.Drawing.Size(86, 96)
        Me.radSecurity.TabIndex = 0
        '
        'cboSecurity
        '
        Me.cboSecurity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSecurity.EditValue = "Public"
        Me.cboSecurity.Location = New System.Drawing.Point(451, 406)
        Me.cboSecurity.Name = "cboSecurity"
        Me.cboSecurity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSecurity.Properties.PopupControl = Me.popContainer
        Me.cboSecurity.Size = New System.Drawing.Size(127, 20)
        Me.cboSecurity.TabIndex = 9
        '
        'btnPoll
        '
        Me.btnPoll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPoll.Image = CType(resources.GetObject("btnPoll.Image"), System.Drawing.Image)
        Me.btnPoll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPoll.Name = "btnPoll"
        Me.btnPoll.Size = New System.Drawing.Size(31, 22)
        Me.btnPoll.Text = "Poll"
        '
        'frmPost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 538)
        Me.Controls.Add(Me.cboSecurity)
        Me.Controls.Add(Me.popContainer)
        Me.Controls.Add(Me.cboTags)
        Me.Controls.Add(Me.lblTags)
        Me.Controls.Add(Me.dtpBackdate)
        Me.Controls.Add(Me.chkBackdate)
        Me.Controls.Add(Me.lblOptions)
        Me.Controls.Add(Me.cboOptions)
        Me.Controls.Add(Me.cboAdult)
        Me.Controls.Add(Me.lblAdult)
        Me.Controls.Add(Me.cboScreenReplies)
        Me.Controls.Add(Me.lblScreenReplies)
        Me.Controls.Add(Me.lblSecurity)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.imgUserPics)
        Me.Controls.Add(Me.cboMood)
        Me.Controls.Add(Me.lblMood)
        Me.Controls.Add(Me.btnPost)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cboUserPics)
        Me.Controls.Add(Me.txtPost)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.lblSubject)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPost"
        Me.Text = "New Post"
        CType(Me.txtSubject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboUserPics.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMood.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUserPics.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.cboScreenReplies.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAdult.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboOptions.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBackdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpBackdate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpBackdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTags.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popContainer.ResumeLayout(False)
        Me.popContainer.PerformLayout()
        CType(Me.lstGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radSecurity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSecurity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSubject As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSubject As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPost As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents cboUserPics As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPost As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblMood As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboMood As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents imgUserPics As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnBold As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnItalic As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUnderline As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnStrikeout As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sbtUsers As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents sbtLjCuts As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCutText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCutEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnLinks As System.Windows.Forms.ToolStripButton
    Friend WithEvents sbtCommunities As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents lblSecurity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblScreenReplies As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboScreenReplies As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblAdult As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboAdult As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboOptions As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents lblOptions As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkBackdate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents dtpBackdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblJournal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cboJournal As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblTags As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboTags As DevExpress.XtraEditors.MemoExEdit
    Friend WithEvents popContainer As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents radSecurity As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents lstGroups As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents lblGroups As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSecurityLevel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboSecurity As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents btnPoll As System.Windows.Forms.ToolStripButton
End Class
