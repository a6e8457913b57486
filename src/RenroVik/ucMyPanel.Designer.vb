Namespace RenroVik
Partial Class ucMyPanel
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMyPanel))
        Me.sender_listview = New System.Windows.Forms.ListView()
        Me.sender_headerEmail = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.sender_headerDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.contextMenuSub = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sender_panelHeader = New System.Windows.Forms.Panel()
        Me.sender_labPageStatus = New System.Windows.Forms.Label()
        Me.sender_comboStatus = New System.Windows.Forms.ComboBox()
        Me.sender_panelPage = New System.Windows.Forms.Panel()
        Me.sender_btnBlock = New System.Windows.Forms.Button()
        Me.sender_btnAuthorize = New System.Windows.Forms.Button()
        Me.sender_txtEmail = New System.Windows.Forms.TextBox()
        Me.sender_btnSearch = New System.Windows.Forms.Button()
        Me.sender_btnDelete = New System.Windows.Forms.Button()
        Me.sender_picturebox = New System.Windows.Forms.PictureBox()
        Me.sender_panelBtm = New System.Windows.Forms.Panel()
        Me.sender_txtStatus = New System.Windows.Forms.TextBox()
        Me.sender_progressbar = New System.Windows.Forms.ProgressBar()
        Me.sender_headerName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.sender_headerSource = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.contextMenuMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AuthorizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.global_timer = New System.Windows.Forms.Timer(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.labelUnknown = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.help_PictureBox = New System.Windows.Forms.PictureBox()
        Me.help_linkWeb = New System.Windows.Forms.LinkLabel()
        Me.tabConfig = New System.Windows.Forms.TabPage()
        Me.cb_enable_API = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.config_PictureBox = New System.Windows.Forms.PictureBox()
        Me.lblStatus = New System.Windows.Forms.TextBox()
        Me.configure_lbUserInfo = New System.Windows.Forms.Label()
        Me.configure_btnClear = New System.Windows.Forms.Button()
        Me.configure_btnSave = New System.Windows.Forms.Button()
        Me.lbPassword = New System.Windows.Forms.Label()
        Me.lbUsername = New System.Windows.Forms.Label()
        Me.lbAPIKey = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtAPIKey = New System.Windows.Forms.TextBox()
        Me.tabSendersHdr = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tabDomains = New System.Windows.Forms.TabPage()
        Me.domain_listview = New System.Windows.Forms.ListView()
        Me.domain_headerDomain = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.domain_panelHeader = New System.Windows.Forms.Panel()
        Me.domain_labPageStatus = New System.Windows.Forms.Label()
        Me.domain_comboStatus = New System.Windows.Forms.ComboBox()
        Me.domain_panelPage = New System.Windows.Forms.Panel()
        Me.domain_btnBlock = New System.Windows.Forms.Button()
        Me.domain_btnAuthorize = New System.Windows.Forms.Button()
        Me.domain_txtEmail = New System.Windows.Forms.TextBox()
        Me.domain_btnSearch = New System.Windows.Forms.Button()
        Me.domain_btnDelete = New System.Windows.Forms.Button()
        Me.domain_pictureBox = New System.Windows.Forms.PictureBox()
        Me.domain_panelBtm = New System.Windows.Forms.Panel()
        Me.domain_txtstatus = New System.Windows.Forms.TextBox()
        Me.domain_progressbar = New System.Windows.Forms.ProgressBar()
        Me.tabMailingLists = New System.Windows.Forms.TabPage()
        Me.mailing_listview = New System.Windows.Forms.ListView()
        Me.mailing_HeaderMail = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mailing_panelHeader = New System.Windows.Forms.Panel()
        Me.mailing_labPageStatus = New System.Windows.Forms.Label()
        Me.mailing_comboPage = New System.Windows.Forms.ComboBox()
        Me.mailing_panelPage = New System.Windows.Forms.Panel()
        Me.mailing_btnBlock = New System.Windows.Forms.Button()
        Me.mailing_btnAuthorize = New System.Windows.Forms.Button()
        Me.mailing_txtMail = New System.Windows.Forms.TextBox()
        Me.mailing_btnSearch = New System.Windows.Forms.Button()
        Me.mailing_btnDelete = New System.Windows.Forms.Button()
        Me.mailing_pictureBox = New System.Windows.Forms.PictureBox()
        Me.mailing_panelBtm = New System.Windows.Forms.Panel()
        Me.mailing_txtStatus = New System.Windows.Forms.TextBox()
        Me.mailing_progressBar = New System.Windows.Forms.ProgressBar()
        Me.tabSubAddresses = New System.Windows.Forms.TabPage()
        Me.sub_listview = New System.Windows.Forms.ListView()
        Me.sub_headerSubAddress = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.sub_panelHeader = New System.Windows.Forms.Panel()
        Me.sub_labPageStatus = New System.Windows.Forms.Label()
        Me.sub_comboPage = New System.Windows.Forms.ComboBox()
        Me.sub_panelPage = New System.Windows.Forms.Panel()
        Me.sub_btnBlock = New System.Windows.Forms.Button()
        Me.sub_btnAuthorize = New System.Windows.Forms.Button()
        Me.sub_txtMail = New System.Windows.Forms.TextBox()
        Me.sub_btnSearch = New System.Windows.Forms.Button()
        Me.sub_btnDelete = New System.Windows.Forms.Button()
        Me.sub_pictureBox = New System.Windows.Forms.PictureBox()
        Me.sub_panelBtm = New System.Windows.Forms.Panel()
        Me.sub_txtStatus = New System.Windows.Forms.TextBox()
        Me.sub_progressBar = New System.Windows.Forms.ProgressBar()
        Me.tabUnverified = New System.Windows.Forms.TabPage()
        Me.unverified_splitCon = New System.Windows.Forms.SplitContainer()
        Me.unverified_listviewMail = New System.Windows.Forms.ListView()
        Me.unverified_headerFrom = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.unverified_headerSubject = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.unverified_headerDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.unverified_panelPage = New System.Windows.Forms.Panel()
        Me.unverified_panelHdr = New System.Windows.Forms.Panel()
        Me.unverified_txtSearch = New System.Windows.Forms.TextBox()
        Me.unverified_btnDelete = New System.Windows.Forms.Button()
        Me.unverified_btnAuthorize = New System.Windows.Forms.Button()
        Me.unverified_comboSearch = New System.Windows.Forms.ComboBox()
        Me.unverified_btnSearch = New System.Windows.Forms.Button()
        Me.rhTxtDetail = New MyControls.PaddedRichTextBox()
        Me.unverified_PictureBox = New System.Windows.Forms.PictureBox()
        Me.unverified_panelBtm = New System.Windows.Forms.Panel()
        Me.unverified_txtStatus = New System.Windows.Forms.TextBox()
        Me.unverified_ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.unverified_headerSize = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tbRenroVik = New System.Windows.Forms.TabControl()
        Dim tabSenders As System.Windows.Forms.TabPage = New System.Windows.Forms.TabPage()
        tabSenders.SuspendLayout()
        Me.contextMenuSub.SuspendLayout()
        Me.sender_panelHeader.SuspendLayout()
        CType(Me.sender_picturebox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sender_panelBtm.SuspendLayout()
        Me.contextMenuMain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.help_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConfig.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.config_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSendersHdr.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tabDomains.SuspendLayout()
        Me.domain_panelHeader.SuspendLayout()
        CType(Me.domain_pictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.domain_panelBtm.SuspendLayout()
        Me.tabMailingLists.SuspendLayout()
        Me.mailing_panelHeader.SuspendLayout()
        CType(Me.mailing_pictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mailing_panelBtm.SuspendLayout()
        Me.tabSubAddresses.SuspendLayout()
        Me.sub_panelHeader.SuspendLayout()
        CType(Me.sub_pictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sub_panelBtm.SuspendLayout()
        Me.tabUnverified.SuspendLayout()
        Me.unverified_splitCon.Panel1.SuspendLayout()
        Me.unverified_splitCon.Panel2.SuspendLayout()
        Me.unverified_splitCon.SuspendLayout()
        Me.unverified_panelHdr.SuspendLayout()
        CType(Me.unverified_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.unverified_panelBtm.SuspendLayout()
        Me.tbRenroVik.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabSenders
        '
        tabSenders.Controls.Add(Me.sender_listview)
        tabSenders.Controls.Add(Me.sender_panelHeader)
        tabSenders.Controls.Add(Me.sender_picturebox)
        tabSenders.Controls.Add(Me.sender_panelBtm)
        tabSenders.Location = New System.Drawing.Point(4, 22)
        tabSenders.Name = "tabSenders"
        tabSenders.Padding = New System.Windows.Forms.Padding(3)
        tabSenders.Size = New System.Drawing.Size(255, 489)
        tabSenders.TabIndex = 0
        tabSenders.Text = "Senders"
        tabSenders.UseVisualStyleBackColor = True
        AddHandler tabSenders.Leave, AddressOf Me.tabSenders_Leave
        AddHandler tabSenders.Enter, AddressOf Me.tabSenders_Enter
        '
        'sender_listview
        '
        Me.sender_listview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.sender_headerEmail, Me.sender_headerDate})
        Me.sender_listview.ContextMenuStrip = Me.contextMenuSub
        Me.sender_listview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sender_listview.Location = New System.Drawing.Point(3, 149)
        Me.sender_listview.Name = "sender_listview"
        Me.sender_listview.Size = New System.Drawing.Size(249, 266)
        Me.sender_listview.TabIndex = 15
        Me.sender_listview.UseCompatibleStateImageBehavior = False
        Me.sender_listview.View = System.Windows.Forms.View.Details
        '
        'sender_headerEmail
        '
        Me.sender_headerEmail.Text = "E-mail"
        Me.sender_headerEmail.Width = 170
        '
        'sender_headerDate
        '
        Me.sender_headerDate.Text = "Date"
        Me.sender_headerDate.Width = 125
        '
        'contextMenuSub
        '
        Me.contextMenuSub.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem1, Me.BlockToolStripMenuItem})
        Me.contextMenuSub.Name = "contextMenuSub"
        Me.contextMenuSub.Size = New System.Drawing.Size(108, 48)
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem1.Text = "Delete"
        '
        'BlockToolStripMenuItem
        '
        Me.BlockToolStripMenuItem.Name = "BlockToolStripMenuItem"
        Me.BlockToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.BlockToolStripMenuItem.Text = "Block"
        '
        'sender_panelHeader
        '
        Me.sender_panelHeader.BackColor = System.Drawing.Color.Transparent
        Me.sender_panelHeader.Controls.Add(Me.sender_labPageStatus)
        Me.sender_panelHeader.Controls.Add(Me.sender_comboStatus)
        Me.sender_panelHeader.Controls.Add(Me.sender_panelPage)
        Me.sender_panelHeader.Controls.Add(Me.sender_btnBlock)
        Me.sender_panelHeader.Controls.Add(Me.sender_btnAuthorize)
        Me.sender_panelHeader.Controls.Add(Me.sender_txtEmail)
        Me.sender_panelHeader.Controls.Add(Me.sender_btnSearch)
        Me.sender_panelHeader.Controls.Add(Me.sender_btnDelete)
        Me.sender_panelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.sender_panelHeader.Location = New System.Drawing.Point(3, 3)
        Me.sender_panelHeader.Name = "sender_panelHeader"
        Me.sender_panelHeader.Size = New System.Drawing.Size(249, 146)
        Me.sender_panelHeader.TabIndex = 14
        '
        'sender_labPageStatus
        '
        Me.sender_labPageStatus.AutoSize = True
        Me.sender_labPageStatus.Location = New System.Drawing.Point(5, 13)
        Me.sender_labPageStatus.Name = "sender_labPageStatus"
        Me.sender_labPageStatus.Size = New System.Drawing.Size(38, 13)
        Me.sender_labPageStatus.TabIndex = 17
        Me.sender_labPageStatus.Text = "Page :"
        '
        'sender_comboStatus
        '
        Me.sender_comboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sender_comboStatus.FormattingEnabled = True
        Me.sender_comboStatus.Items.AddRange(New Object() {"Authorized", "Blocked"})
        Me.sender_comboStatus.Location = New System.Drawing.Point(61, 10)
        Me.sender_comboStatus.Name = "sender_comboStatus"
        Me.sender_comboStatus.Size = New System.Drawing.Size(121, 21)
        Me.sender_comboStatus.TabIndex = 16
        '
        'sender_panelPage
        '
        Me.sender_panelPage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sender_panelPage.Location = New System.Drawing.Point(0, 126)
        Me.sender_panelPage.Name = "sender_panelPage"
        Me.sender_panelPage.Size = New System.Drawing.Size(249, 20)
        Me.sender_panelPage.TabIndex = 15
        '
        'sender_btnBlock
        '
        Me.sender_btnBlock.Enabled = False
        Me.sender_btnBlock.Location = New System.Drawing.Point(108, 96)
        Me.sender_btnBlock.Name = "sender_btnBlock"
        Me.sender_btnBlock.Size = New System.Drawing.Size(71, 23)
        Me.sender_btnBlock.TabIndex = 14
        Me.sender_btnBlock.Text = "Block"
        Me.sender_btnBlock.UseVisualStyleBackColor = True
        '
        'sender_btnAuthorize
        '
        Me.sender_btnAuthorize.Enabled = False
        Me.sender_btnAuthorize.Location = New System.Drawing.Point(24, 41)
        Me.sender_btnAuthorize.Name = "sender_btnAuthorize"
        Me.sender_btnAuthorize.Size = New System.Drawing.Size(69, 23)
        Me.sender_btnAuthorize.TabIndex = 10
        Me.sender_btnAuthorize.Text = "Authorize"
        Me.sender_btnAuthorize.UseVisualStyleBackColor = True
        '
        'sender_txtEmail
        '
        Me.sender_txtEmail.AcceptsReturn = True
        Me.sender_txtEmail.Location = New System.Drawing.Point(8, 70)
        Me.sender_txtEmail.Name = "sender_txtEmail"
        Me.sender_txtEmail.Size = New System.Drawing.Size(182, 20)
        Me.sender_txtEmail.TabIndex = 13
        Me.sender_txtEmail.Text = SENDERS_TEXTBOX_DEFAULT
        '
        'sender_btnSearch
        '
        Me.sender_btnSearch.Enabled = False
        Me.sender_btnSearch.Location = New System.Drawing.Point(108, 41)
        Me.sender_btnSearch.Name = "sender_btnSearch"
        Me.sender_btnSearch.Size = New System.Drawing.Size(71, 23)
        Me.sender_btnSearch.TabIndex = 12
        Me.sender_btnSearch.Text = "Search"
        Me.sender_btnSearch.UseVisualStyleBackColor = True
        '
        'sender_btnDelete
        '
        Me.sender_btnDelete.Enabled = False
        Me.sender_btnDelete.Location = New System.Drawing.Point(24, 96)
        Me.sender_btnDelete.Name = "sender_btnDelete"
        Me.sender_btnDelete.Size = New System.Drawing.Size(69, 23)
        Me.sender_btnDelete.TabIndex = 11
        Me.sender_btnDelete.Text = "Delete"
        Me.sender_btnDelete.UseVisualStyleBackColor = True
        '
        'sender_picturebox
        '
        Me.sender_picturebox.BackColor = System.Drawing.Color.Transparent
        Me.sender_picturebox.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sender_picturebox.Image = CType(resources.GetObject("sender_picturebox.Image"), System.Drawing.Image)
        Me.sender_picturebox.Location = New System.Drawing.Point(3, 415)
        Me.sender_picturebox.Name = "sender_picturebox"
        Me.sender_picturebox.Size = New System.Drawing.Size(249, 52)
        Me.sender_picturebox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.sender_picturebox.TabIndex = 8
        Me.sender_picturebox.TabStop = False
        '
        'sender_panelBtm
        '
        Me.sender_panelBtm.Controls.Add(Me.sender_txtStatus)
        Me.sender_panelBtm.Controls.Add(Me.sender_progressbar)
        Me.sender_panelBtm.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sender_panelBtm.Location = New System.Drawing.Point(3, 467)
        Me.sender_panelBtm.Name = "sender_panelBtm"
        Me.sender_panelBtm.Size = New System.Drawing.Size(249, 19)
        Me.sender_panelBtm.TabIndex = 7
        '
        'sender_txtStatus
        '
        Me.sender_txtStatus.Location = New System.Drawing.Point(170, 0)
        Me.sender_txtStatus.Name = "sender_txtStatus"
        Me.sender_txtStatus.ReadOnly = True
        Me.sender_txtStatus.Size = New System.Drawing.Size(140, 20)
        Me.sender_txtStatus.TabIndex = 1
        Me.sender_txtStatus.Text = "Status : "
        '
        'sender_progressbar
        '
        Me.sender_progressbar.Dock = System.Windows.Forms.DockStyle.Left
        Me.sender_progressbar.Location = New System.Drawing.Point(0, 0)
        Me.sender_progressbar.MarqueeAnimationSpeed = 0
        Me.sender_progressbar.Name = "sender_progressbar"
        Me.sender_progressbar.Size = New System.Drawing.Size(170, 19)
        Me.sender_progressbar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.sender_progressbar.TabIndex = 0
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 550)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'contextMenuMain
        '
        Me.contextMenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuthorizeToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.contextMenuMain.Name = "contextMenuMain"
        Me.contextMenuMain.Size = New System.Drawing.Size(126, 48)
        '
        'AuthorizeToolStripMenuItem
        '
        Me.AuthorizeToolStripMenuItem.Name = "AuthorizeToolStripMenuItem"
        Me.AuthorizeToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.AuthorizeToolStripMenuItem.Text = "Authorize"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'global_timer
        '
        Me.global_timer.Enabled = True
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Location = New System.Drawing.Point(3, 149)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(195, 272)
        Me.ListView1.TabIndex = 15
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "E-mail"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Name"
        Me.ColumnHeader2.Width = 40
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Date"
        Me.ColumnHeader3.Width = 40
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Source"
        Me.ColumnHeader4.Width = 50
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.labelUnknown)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(195, 146)
        Me.Panel1.TabIndex = 14
        '
        'labelUnknown
        '
        Me.labelUnknown.AutoSize = True
        Me.labelUnknown.Location = New System.Drawing.Point(5, 13)
        Me.labelUnknown.Name = "labelUnknown"
        Me.labelUnknown.Size = New System.Drawing.Size(22, 13)
        Me.labelUnknown.TabIndex = 17
        Me.labelUnknown.Text = "sss"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Authorized", "Blocked"})
        Me.ComboBox1.Location = New System.Drawing.Point(61, 10)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 16
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.LinkLabel2)
        Me.Panel2.Controls.Add(Me.LinkLabel3)
        Me.Panel2.Controls.Add(Me.LinkLabel4)
        Me.Panel2.Controls.Add(Me.LinkLabel5)
        Me.Panel2.Controls.Add(Me.LinkLabel6)
        Me.Panel2.Controls.Add(Me.LinkLabel7)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 131)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(195, 15)
        Me.Panel2.TabIndex = 15
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.Location = New System.Drawing.Point(173, 3)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(17, 10)
        Me.LinkLabel1.TabIndex = 6
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = ">>"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel2.Location = New System.Drawing.Point(156, 3)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(11, 10)
        Me.LinkLabel2.TabIndex = 5
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = ">"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel3.Location = New System.Drawing.Point(137, 3)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(13, 10)
        Me.LinkLabel3.TabIndex = 4
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "03"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel4.Location = New System.Drawing.Point(118, 3)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(13, 10)
        Me.LinkLabel4.TabIndex = 3
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "02"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(100, 23)
        Me.LinkLabel5.TabIndex = 7
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel6.Location = New System.Drawing.Point(82, 3)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(11, 10)
        Me.LinkLabel6.TabIndex = 1
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "<"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel7.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel7.Location = New System.Drawing.Point(59, 3)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(17, 10)
        Me.LinkLabel7.TabIndex = 0
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "<<"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(108, 96)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(71, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Block"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(24, 41)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(69, 23)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Authorize"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.Location = New System.Drawing.Point(8, 70)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(182, 20)
        Me.TextBox1.TabIndex = 13
        Me.TextBox1.Text = "Email"
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(108, 41)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(71, 23)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Search"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(24, 96)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(69, 23)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "Delete"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 421)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(195, 52)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TextBox2)
        Me.Panel3.Controls.Add(Me.ProgressBar1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(3, 473)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(195, 19)
        Me.Panel3.TabIndex = 7
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(104, 0)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(95, 20)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.Text = "Status : "
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(98, 19)
        Me.ProgressBar1.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.help_PictureBox)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 385)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(269, 139)
        Me.Panel5.TabIndex = 13
        '
        'help_PictureBox
        '
        Me.help_PictureBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.help_PictureBox.BackColor = System.Drawing.Color.Transparent
        Me.help_PictureBox.Image = CType(resources.GetObject("help_PictureBox.Image"), System.Drawing.Image)
        Me.help_PictureBox.Location = New System.Drawing.Point(0, 58)
        Me.help_PictureBox.Name = "help_PictureBox"
        Me.help_PictureBox.Size = New System.Drawing.Size(269, 52)
        Me.help_PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.help_PictureBox.TabIndex = 12
        Me.help_PictureBox.TabStop = False
        '
        'help_linkWeb
        '
        Me.help_linkWeb.AutoSize = True
        Me.help_linkWeb.Location = New System.Drawing.Point(60, 152)
        Me.help_linkWeb.Name = "help_linkWeb"
        Me.help_linkWeb.Size = New System.Drawing.Size(139, 13)
        Me.help_linkWeb.TabIndex = 0
        Me.help_linkWeb.TabStop = True
        Me.help_linkWeb.Text = "http://www.renrovik.example"
        '
        'tabConfig
        '
        Me.tabConfig.Controls.Add(Me.cb_enable_API)
        Me.tabConfig.Controls.Add(Me.Panel4)
        Me.tabConfig.Controls.Add(Me.lblStatus)
        Me.tabConfig.Controls.Add(Me.configure_lbUserInfo)
        Me.tabConfig.Controls.Add(Me.configure_btnClear)
        Me.tabConfig.Controls.Add(Me.configure_btnSave)
        Me.tabConfig.Controls.Add(Me.lbPassword)
        Me.tabConfig.Controls.Add(Me.lbUsername)
        Me.tabConfig.Controls.Add(Me.lbAPIKey)
        Me.tabConfig.Controls.Add(Me.txtUsername)
        Me.tabConfig.Controls.Add(Me.txtPassword)
        Me.tabConfig.Controls.Add(Me.txtAPIKey)
        Me.tabConfig.Location = New System.Drawing.Point(4, 22)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.Size = New System.Drawing.Size(269, 524)
        Me.tabConfig.TabIndex = 2
        Me.tabConfig.Text = "Configure"
        Me.tabConfig.UseVisualStyleBackColor = True
        '
        'cb_enable_API
        '
        Me.cb_enable_API.AutoSize = True
        Me.cb_enable_API.Location = New System.Drawing.Point(242, 59)
        Me.cb_enable_API.Name = "cb_enable_API"
        Me.cb_enable_API.Size = New System.Drawing.Size(15, 14)
        Me.cb_enable_API.TabIndex = 13
        Me.cb_enable_API.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.config_PictureBox)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 385)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(269, 139)
        Me.Panel4.TabIndex = 12
        '
        'config_PictureBox
        '
        Me.config_PictureBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.config_PictureBox.BackColor = System.Drawing.Color.Transparent
        Me.config_PictureBox.Image = CType(resources.GetObject("config_PictureBox.Image"), System.Drawing.Image)
        Me.config_PictureBox.Location = New System.Drawing.Point(0, 58)
        Me.config_PictureBox.Name = "config_PictureBox"
        Me.config_PictureBox.Size = New System.Drawing.Size(269, 52)
        Me.config_PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.config_PictureBox.TabIndex = 12
        Me.config_PictureBox.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblStatus.Location = New System.Drawing.Point(17, 263)
        Me.lblStatus.Multiline = True
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(231, 38)
        Me.lblStatus.TabIndex = 10
        '
        'configure_lbUserInfo
        '
        Me.configure_lbUserInfo.AutoSize = True
        Me.configure_lbUserInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.configure_lbUserInfo.Location = New System.Drawing.Point(12, 22)
        Me.configure_lbUserInfo.Name = "configure_lbUserInfo"
        Me.configure_lbUserInfo.Size = New System.Drawing.Size(163, 13)
        Me.configure_lbUserInfo.TabIndex = 8
        Me.configure_lbUserInfo.Text = "RenroVik - User Settings"
        '
        'configure_btnClear
        '
        Me.configure_btnClear.Location = New System.Drawing.Point(150, 220)
        Me.configure_btnClear.Name = "configure_btnClear"
        Me.configure_btnClear.Size = New System.Drawing.Size(75, 23)
        Me.configure_btnClear.TabIndex = 7
        Me.configure_btnClear.Text = "Clear"
        Me.configure_btnClear.UseVisualStyleBackColor = True
        '
        'configure_btnSave
        '
        Me.configure_btnSave.Location = New System.Drawing.Point(30, 220)
        Me.configure_btnSave.Name = "configure_btnSave"
        Me.configure_btnSave.Size = New System.Drawing.Size(75, 23)
        Me.configure_btnSave.TabIndex = 6
        Me.configure_btnSave.Text = "Save"
        Me.configure_btnSave.UseVisualStyleBackColor = True
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.Location = New System.Drawing.Point(12, 166)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.Size = New System.Drawing.Size(53, 13)
        Me.lbPassword.TabIndex = 5
        Me.lbPassword.Text = "Password"
        '
        'lbUsername
        '
        Me.lbUsername.AutoSize = True
        Me.lbUsername.Location = New System.Drawing.Point(12, 109)
        Me.lbUsername.Name = "lbUsername"
        Me.lbUsername.Size = New System.Drawing.Size(55, 13)
        Me.lbUsername.TabIndex = 4
        Me.lbUsername.Text = "Username"
        '
        'lbAPIKey
        '
        Me.lbAPIKey.AutoSize = True
        Me.lbAPIKey.Location = New System.Drawing.Point(12, 59)
        Me.lbAPIKey.Name = "lbAPIKey"
        Me.lbAPIKey.Size = New System.Drawing.Size(45, 13)
        Me.lbAPIKey.TabIndex = 3
        Me.lbAPIKey.Text = "API Key"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(69, 106)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(160, 20)
        Me.txtUsername.TabIndex = 2
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(69, 163)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(160, 20)
        Me.txtPassword.TabIndex = 1
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'txtAPIKey
        '
        Me.txtAPIKey.Enabled = False
        Me.txtAPIKey.Location = New System.Drawing.Point(69, 56)
        Me.txtAPIKey.Name = "txtAPIKey"
        Me.txtAPIKey.Size = New System.Drawing.Size(160, 20)
        Me.txtAPIKey.TabIndex = 0
        '
        'tabSendersHdr
        '
        Me.tabSendersHdr.Controls.Add(Me.TabControl2)
        Me.tabSendersHdr.Location = New System.Drawing.Point(4, 22)
        Me.tabSendersHdr.Name = "tabSendersHdr"
        Me.tabSendersHdr.Padding = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.tabSendersHdr.Size = New System.Drawing.Size(269, 524)
        Me.tabSendersHdr.TabIndex = 1
        Me.tabSendersHdr.Text = "Senders"
        Me.tabSendersHdr.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(tabSenders)
        Me.TabControl2.Controls.Add(Me.tabDomains)
        Me.TabControl2.Controls.Add(Me.tabMailingLists)
        Me.TabControl2.Controls.Add(Me.tabSubAddresses)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(263, 515)
        Me.TabControl2.TabIndex = 0
        '
        'tabDomains
        '
        Me.tabDomains.Controls.Add(Me.domain_listview)
        Me.tabDomains.Controls.Add(Me.domain_panelHeader)
        Me.tabDomains.Controls.Add(Me.domain_pictureBox)
        Me.tabDomains.Controls.Add(Me.domain_panelBtm)
        Me.tabDomains.Location = New System.Drawing.Point(4, 22)
        Me.tabDomains.Name = "tabDomains"
        Me.tabDomains.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDomains.Size = New System.Drawing.Size(255, 489)
        Me.tabDomains.TabIndex = 1
        Me.tabDomains.Text = "Domains"
        Me.tabDomains.UseVisualStyleBackColor = True
        '
        'domain_listview
        '
        Me.domain_listview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.domain_headerDomain})
        Me.domain_listview.ContextMenuStrip = Me.contextMenuSub
        Me.domain_listview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.domain_listview.Location = New System.Drawing.Point(3, 149)
        Me.domain_listview.Name = "domain_listview"
        Me.domain_listview.Size = New System.Drawing.Size(249, 266)
        Me.domain_listview.TabIndex = 17
        Me.domain_listview.UseCompatibleStateImageBehavior = False
        Me.domain_listview.View = System.Windows.Forms.View.Details
        '
        'domain_headerDomain
        '
        Me.domain_headerDomain.Text = "Domain"
        Me.domain_headerDomain.Width = 290
        '
        'domain_panelHeader
        '
        Me.domain_panelHeader.Controls.Add(Me.domain_labPageStatus)
        Me.domain_panelHeader.Controls.Add(Me.domain_comboStatus)
        Me.domain_panelHeader.Controls.Add(Me.domain_panelPage)
        Me.domain_panelHeader.Controls.Add(Me.domain_btnBlock)
        Me.domain_panelHeader.Controls.Add(Me.domain_btnAuthorize)
        Me.domain_panelHeader.Controls.Add(Me.domain_txtEmail)
        Me.domain_panelHeader.Controls.Add(Me.domain_btnSearch)
        Me.domain_panelHeader.Controls.Add(Me.domain_btnDelete)
        Me.domain_panelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.domain_panelHeader.Location = New System.Drawing.Point(3, 3)
        Me.domain_panelHeader.Name = "domain_panelHeader"
        Me.domain_panelHeader.Size = New System.Drawing.Size(249, 146)
        Me.domain_panelHeader.TabIndex = 16
        '
        'domain_labPageStatus
        '
        Me.domain_labPageStatus.AutoSize = True
        Me.domain_labPageStatus.Location = New System.Drawing.Point(5, 13)
        Me.domain_labPageStatus.Name = "domain_labPageStatus"
        Me.domain_labPageStatus.Size = New System.Drawing.Size(38, 13)
        Me.domain_labPageStatus.TabIndex = 17
        Me.domain_labPageStatus.Text = "Page :"
        '
        'domain_comboStatus
        '
        Me.domain_comboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.domain_comboStatus.FormattingEnabled = True
        Me.domain_comboStatus.Items.AddRange(New Object() {"Authorized", "Blocked"})
        Me.domain_comboStatus.Location = New System.Drawing.Point(61, 10)
        Me.domain_comboStatus.Name = "domain_comboStatus"
        Me.domain_comboStatus.Size = New System.Drawing.Size(121, 21)
        Me.domain_comboStatus.TabIndex = 16
        '
        'domain_panelPage
        '
        Me.domain_panelPage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.domain_panelPage.Location = New System.Drawing.Point(0, 126)
        Me.domain_panelPage.Name = "domain_panelPage"
        Me.domain_panelPage.Size = New System.Drawing.Size(249, 20)
        Me.domain_panelPage.TabIndex = 15
        '
        'domain_btnBlock
        '
        Me.domain_btnBlock.Enabled = False
        Me.domain_btnBlock.Location = New System.Drawing.Point(108, 96)
        Me.domain_btnBlock.Name = "domain_btnBlock"
        Me.domain_btnBlock.Size = New System.Drawing.Size(71, 23)
        Me.domain_btnBlock.TabIndex = 14
        Me.domain_btnBlock.Text = "Block"
        Me.domain_btnBlock.UseVisualStyleBackColor = True
        '
        'domain_btnAuthorize
        '
        Me.domain_btnAuthorize.Enabled = False
        Me.domain_btnAuthorize.Location = New System.Drawing.Point(24, 41)
        Me.domain_btnAuthorize.Name = "domain_btnAuthorize"
        Me.domain_btnAuthorize.Size = New System.Drawing.Size(69, 23)
        Me.domain_btnAuthorize.TabIndex = 10
        Me.domain_btnAuthorize.Text = "Authorize"
        Me.domain_btnAuthorize.UseVisualStyleBackColor = True
        '
        'domain_txtEmail
        '
        Me.domain_txtEmail.AcceptsReturn = True
        Me.domain_txtEmail.Location = New System.Drawing.Point(8, 70)
        Me.domain_txtEmail.Name = "domain_txtEmail"
        Me.domain_txtEmail.Size = New System.Drawing.Size(182, 20)
        Me.domain_txtEmail.TabIndex = 13
        Me.domain_txtEmail.Text = DOMAINS_TEXTBOX_DEFAULT
        '
        'domain_btnSearch
        '
        Me.domain_btnSearch.Enabled = False
        Me.domain_btnSearch.Location = New System.Drawing.Point(108, 41)
        Me.domain_btnSearch.Name = "domain_btnSearch"
        Me.domain_btnSearch.Size = New System.Drawing.Size(71, 23)
        Me.domain_btnSearch.TabIndex = 12
        Me.domain_btnSearch.Text = "Search"
        Me.domain_btnSearch.UseVisualStyleBackColor = True
        '
        'domain_btnDelete
        '
        Me.domain_btnDelete.Enabled = False
        Me.domain_btnDelete.Location = New System.Drawing.Point(24, 96)
        Me.domain_btnDelete.Name = "domain_btnDelete"
        Me.domain_btnDelete.Size = New System.Drawing.Size(69, 23)
        Me.domain_btnDelete.TabIndex = 11
        Me.domain_btnDelete.Text = "Delete"
        Me.domain_btnDelete.UseVisualStyleBackColor = True
        '
        'domain_pictureBox
        '
        Me.domain_pictureBox.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.domain_pictureBox.Image = CType(resources.GetObject("domain_pictureBox.Image"), System.Drawing.Image)
        Me.domain_pictureBox.Location = New System.Drawing.Point(3, 415)
        Me.domain_pictureBox.Name = "domain_pictureBox"
        Me.domain_pictureBox.Size = New System.Drawing.Size(249, 52)
        Me.domain_pictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.domain_pictureBox.TabIndex = 10
        Me.domain_pictureBox.TabStop = False
        '
        'domain_panelBtm
        '
        Me.domain_panelBtm.Controls.Add(Me.domain_txtstatus)
        Me.domain_panelBtm.Controls.Add(Me.domain_progressbar)
        Me.domain_panelBtm.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.domain_panelBtm.Location = New System.Drawing.Point(3, 467)
        Me.domain_panelBtm.Name = "domain_panelBtm"
        Me.domain_panelBtm.Size = New System.Drawing.Size(249, 19)
        Me.domain_panelBtm.TabIndex = 9
        '
        'domain_txtstatus
        '
        Me.domain_txtstatus.Location = New System.Drawing.Point(170, 0)
        Me.domain_txtstatus.Name = "domain_txtstatus"
        Me.domain_txtstatus.ReadOnly = True
        Me.domain_txtstatus.Size = New System.Drawing.Size(140, 20)
        Me.domain_txtstatus.TabIndex = 1
        Me.domain_txtstatus.Text = "Status : "
        '
        'domain_progressbar
        '
        Me.domain_progressbar.Dock = System.Windows.Forms.DockStyle.Left
        Me.domain_progressbar.Location = New System.Drawing.Point(0, 0)
        Me.domain_progressbar.Name = "domain_progressbar"
        Me.domain_progressbar.Size = New System.Drawing.Size(170, 19)
        Me.domain_progressbar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.domain_progressbar.TabIndex = 0
        '
        'tabMailingLists
        '
        Me.tabMailingLists.Controls.Add(Me.mailing_listview)
        Me.tabMailingLists.Controls.Add(Me.mailing_panelHeader)
        Me.tabMailingLists.Controls.Add(Me.mailing_pictureBox)
        Me.tabMailingLists.Controls.Add(Me.mailing_panelBtm)
        Me.tabMailingLists.Location = New System.Drawing.Point(4, 22)
        Me.tabMailingLists.Name = "tabMailingLists"
        Me.tabMailingLists.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMailingLists.Size = New System.Drawing.Size(255, 489)
        Me.tabMailingLists.TabIndex = 2
        Me.tabMailingLists.Text = "Mailing Lists"
        Me.tabMailingLists.UseVisualStyleBackColor = True
        '
        'mailing_listview
        '
        Me.mailing_listview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.mailing_HeaderMail})
        Me.mailing_listview.ContextMenuStrip = Me.contextMenuSub
        Me.mailing_listview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mailing_listview.Location = New System.Drawing.Point(3, 149)
        Me.mailing_listview.Name = "mailing_listview"
        Me.mailing_listview.Size = New System.Drawing.Size(249, 266)
        Me.mailing_listview.TabIndex = 21
        Me.mailing_listview.UseCompatibleStateImageBehavior = False
        Me.mailing_listview.View = System.Windows.Forms.View.Details
        '
        'mailing_HeaderMail
        '
        Me.mailing_HeaderMail.Text = "Email"
        Me.mailing_HeaderMail.Width = 245
        '
        'mailing_panelHeader
        '
        Me.mailing_panelHeader.Controls.Add(Me.mailing_labPageStatus)
        Me.mailing_panelHeader.Controls.Add(Me.mailing_comboPage)
        Me.mailing_panelHeader.Controls.Add(Me.mailing_panelPage)
        Me.mailing_panelHeader.Controls.Add(Me.mailing_btnBlock)
        Me.mailing_panelHeader.Controls.Add(Me.mailing_btnAuthorize)
        Me.mailing_panelHeader.Controls.Add(Me.mailing_txtMail)
        Me.mailing_panelHeader.Controls.Add(Me.mailing_btnSearch)
        Me.mailing_panelHeader.Controls.Add(Me.mailing_btnDelete)
        Me.mailing_panelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.mailing_panelHeader.Location = New System.Drawing.Point(3, 3)
        Me.mailing_panelHeader.Name = "mailing_panelHeader"
        Me.mailing_panelHeader.Size = New System.Drawing.Size(249, 146)
        Me.mailing_panelHeader.TabIndex = 20
        '
        'mailing_labPageStatus
        '
        Me.mailing_labPageStatus.AutoSize = True
        Me.mailing_labPageStatus.Location = New System.Drawing.Point(5, 13)
        Me.mailing_labPageStatus.Name = "mailing_labPageStatus"
        Me.mailing_labPageStatus.Size = New System.Drawing.Size(38, 13)
        Me.mailing_labPageStatus.TabIndex = 17
        Me.mailing_labPageStatus.Text = "Page :"
        '
        'mailing_comboPage
        '
        Me.mailing_comboPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mailing_comboPage.FormattingEnabled = True
        Me.mailing_comboPage.Items.AddRange(New Object() {"Authorized", "Blocked"})
        Me.mailing_comboPage.Location = New System.Drawing.Point(61, 10)
        Me.mailing_comboPage.Name = "mailing_comboPage"
        Me.mailing_comboPage.Size = New System.Drawing.Size(121, 21)
        Me.mailing_comboPage.TabIndex = 16
        '
        'mailing_panelPage
        '
        Me.mailing_panelPage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mailing_panelPage.Location = New System.Drawing.Point(0, 131)
        Me.mailing_panelPage.Name = "mailing_panelPage"
        Me.mailing_panelPage.Size = New System.Drawing.Size(249, 15)
        Me.mailing_panelPage.TabIndex = 15
        '
        'mailing_btnBlock
        '
        Me.mailing_btnBlock.Enabled = False
        Me.mailing_btnBlock.Location = New System.Drawing.Point(108, 96)
        Me.mailing_btnBlock.Name = "mailing_btnBlock"
        Me.mailing_btnBlock.Size = New System.Drawing.Size(71, 23)
        Me.mailing_btnBlock.TabIndex = 14
        Me.mailing_btnBlock.Text = "Block"
        Me.mailing_btnBlock.UseVisualStyleBackColor = True
        '
        'mailing_btnAuthorize
        '
        Me.mailing_btnAuthorize.Enabled = False
        Me.mailing_btnAuthorize.Location = New System.Drawing.Point(24, 41)
        Me.mailing_btnAuthorize.Name = "mailing_btnAuthorize"
        Me.mailing_btnAuthorize.Size = New System.Drawing.Size(69, 23)
        Me.mailing_btnAuthorize.TabIndex = 10
        Me.mailing_btnAuthorize.Text = "Authorize"
        Me.mailing_btnAuthorize.UseVisualStyleBackColor = True
        '
        'mailing_txtMail
        '
        Me.mailing_txtMail.AcceptsReturn = True
        Me.mailing_txtMail.Location = New System.Drawing.Point(8, 70)
        Me.mailing_txtMail.Name = "mailing_txtMail"
        Me.mailing_txtMail.Size = New System.Drawing.Size(182, 20)
        Me.mailing_txtMail.TabIndex = 13
        Me.mailing_txtMail.Text = MAILINGLISTS_TEXTBOX_DEFAULT
        '
        'mailing_btnSearch
        '
        Me.mailing_btnSearch.Enabled = False
        Me.mailing_btnSearch.Location = New System.Drawing.Point(108, 41)
        Me.mailing_btnSearch.Name = "mailing_btnSearch"
        Me.mailing_btnSearch.Size = New System.Drawing.Size(71, 23)
        Me.mailing_btnSearch.TabIndex = 12
        Me.mailing_btnSearch.Text = "Search"
        Me.mailing_btnSearch.UseVisualStyleBackColor = True
        '
        'mailing_btnDelete
        '
        Me.mailing_btnDelete.Enabled = False
        Me.mailing_btnDelete.Location = New System.Drawing.Point(24, 96)
        Me.mailing_btnDelete.Name = "mailing_btnDelete"
        Me.mailing_btnDelete.Size = New System.Drawing.Size(69, 23)
        Me.mailing_btnDelete.TabIndex = 11
        Me.mailing_btnDelete.Text = "Delete"
        Me.mailing_btnDelete.UseVisualStyleBackColor = True
        '
        'mailing_pictureBox
        '
        Me.mailing_pictureBox.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mailing_pictureBox.Image = CType(resources.GetObject("mailing_pictureBox.Image"), System.Drawing.Image)
        Me.mailing_pictureBox.Location = New System.Drawing.Point(3, 415)
        Me.mailing_pictureBox.Name = "mailing_pictureBox"
        Me.mailing_pictureBox.Size = New System.Drawing.Size(249, 52)
        Me.mailing_pictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.mailing_pictureBox.TabIndex = 19
        Me.mailing_pictureBox.TabStop = False
        '
        'mailing_panelBtm
        '
        Me.mailing_panelBtm.Controls.Add(Me.mailing_txtStatus)
        Me.mailing_panelBtm.Controls.Add(Me.mailing_progressBar)
        Me.mailing_panelBtm.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mailing_panelBtm.Location = New System.Drawing.Point(3, 467)
        Me.mailing_panelBtm.Name = "mailing_panelBtm"
        Me.mailing_panelBtm.Size = New System.Drawing.Size(249, 19)
        Me.mailing_panelBtm.TabIndex = 18
        '
        'mailing_txtStatus
        '
        Me.mailing_txtStatus.Location = New System.Drawing.Point(170, 0)
        Me.mailing_txtStatus.Name = "mailing_txtStatus"
        Me.mailing_txtStatus.ReadOnly = True
        Me.mailing_txtStatus.Size = New System.Drawing.Size(140, 20)
        Me.mailing_txtStatus.TabIndex = 1
        Me.mailing_txtStatus.Text = "Status : "
        '
        'mailing_progressBar
        '
        Me.mailing_progressBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.mailing_progressBar.Location = New System.Drawing.Point(0, 0)
        Me.mailing_progressBar.Name = "mailing_progressBar"
        Me.mailing_progressBar.Size = New System.Drawing.Size(170, 19)
        Me.mailing_progressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.mailing_progressBar.TabIndex = 0
        '
        'tabSubAddresses
        '
        Me.tabSubAddresses.Controls.Add(Me.sub_listview)
        Me.tabSubAddresses.Controls.Add(Me.sub_panelHeader)
        Me.tabSubAddresses.Controls.Add(Me.sub_pictureBox)
        Me.tabSubAddresses.Controls.Add(Me.sub_panelBtm)
        Me.tabSubAddresses.Location = New System.Drawing.Point(4, 22)
        Me.tabSubAddresses.Name = "tabSubAddresses"
        Me.tabSubAddresses.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSubAddresses.Size = New System.Drawing.Size(255, 489)
        Me.tabSubAddresses.TabIndex = 3
        Me.tabSubAddresses.Text = "Sub-Addresses"
        Me.tabSubAddresses.UseVisualStyleBackColor = True
        '
        'sub_listview
        '
        Me.sub_listview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.sub_headerSubAddress})
        Me.sub_listview.ContextMenuStrip = Me.contextMenuSub
        Me.sub_listview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sub_listview.Location = New System.Drawing.Point(3, 149)
        Me.sub_listview.Name = "sub_listview"
        Me.sub_listview.Size = New System.Drawing.Size(249, 266)
        Me.sub_listview.TabIndex = 25
        Me.sub_listview.UseCompatibleStateImageBehavior = False
        Me.sub_listview.View = System.Windows.Forms.View.Details
        '
        'sub_headerSubAddress
        '
        Me.sub_headerSubAddress.Text = "Sub-Addresses"
        Me.sub_headerSubAddress.Width = 295
        '
        'sub_panelHeader
        '
        Me.sub_panelHeader.Controls.Add(Me.sub_labPageStatus)
        Me.sub_panelHeader.Controls.Add(Me.sub_comboPage)
        Me.sub_panelHeader.Controls.Add(Me.sub_panelPage)
        Me.sub_panelHeader.Controls.Add(Me.sub_btnBlock)
        Me.sub_panelHeader.Controls.Add(Me.sub_btnAuthorize)
        Me.sub_panelHeader.Controls.Add(Me.sub_txtMail)
        Me.sub_panelHeader.Controls.Add(Me.sub_btnSearch)
        Me.sub_panelHeader.Controls.Add(Me.sub_btnDelete)
        Me.sub_panelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.sub_panelHeader.Location = New System.Drawing.Point(3, 3)
        Me.sub_panelHeader.Name = "sub_panelHeader"
        Me.sub_panelHeader.Size = New System.Drawing.Size(249, 146)
        Me.sub_panelHeader.TabIndex = 24
        '
        'sub_labPageStatus
        '
        Me.sub_labPageStatus.AutoSize = True
        Me.sub_labPageStatus.Location = New System.Drawing.Point(5, 13)
        Me.sub_labPageStatus.Name = "sub_labPageStatus"
        Me.sub_labPageStatus.Size = New System.Drawing.Size(38, 13)
        Me.sub_labPageStatus.TabIndex = 17
        Me.sub_labPageStatus.Text = "Page :"
        '
        'sub_comboPage
        '
        Me.sub_comboPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sub_comboPage.FormattingEnabled = True
        Me.sub_comboPage.Items.AddRange(New Object() {"Authorized", "Blocked"})
        Me.sub_comboPage.Location = New System.Drawing.Point(61, 10)
        Me.sub_comboPage.Name = "sub_comboPage"
        Me.sub_comboPage.Size = New System.Drawing.Size(121, 21)
        Me.sub_comboPage.TabIndex = 16
        '
        'sub_panelPage
        '
        Me.sub_panelPage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sub_panelPage.Location = New System.Drawing.Point(0, 131)
        Me.sub_panelPage.Name = "sub_panelPage"
        Me.sub_panelPage.Size = New System.Drawing.Size(249, 15)
        Me.sub_panelPage.TabIndex = 15
        '
        'sub_btnBlock
        '
        Me.sub_btnBlock.Enabled = False
        Me.sub_btnBlock.Location = New System.Drawing.Point(108, 96)
        Me.sub_btnBlock.Name = "sub_btnBlock"
        Me.sub_btnBlock.Size = New System.Drawing.Size(71, 23)
        Me.sub_btnBlock.TabIndex = 14
        Me.sub_btnBlock.Text = "Block"
        Me.sub_btnBlock.UseVisualStyleBackColor = True
        '
        'sub_btnAuthorize
        '
        Me.sub_btnAuthorize.Enabled = False
        Me.sub_btnAuthorize.Location = New System.Drawing.Point(24, 41)
        Me.sub_btnAuthorize.Name = "sub_btnAuthorize"
        Me.sub_btnAuthorize.Size = New System.Drawing.Size(69, 23)
        Me.sub_btnAuthorize.TabIndex = 10
        Me.sub_btnAuthorize.Text = "Authorize"
        Me.sub_btnAuthorize.UseVisualStyleBackColor = True
        '
        'sub_txtMail
        '
        Me.sub_txtMail.AcceptsReturn = True
        Me.sub_txtMail.Location = New System.Drawing.Point(8, 70)
        Me.sub_txtMail.Name = "sub_txtMail"
        Me.sub_txtMail.Size = New System.Drawing.Size(182, 20)
        Me.sub_txtMail.TabIndex = 13
        Me.sub_txtMail.Text = SUBADDRESS_TEXTBOX_DEFAULT
        '
        'sub_btnSearch
        '
        Me.sub_btnSearch.Enabled = False
        Me.sub_btnSearch.Location = New System.Drawing.Point(108, 41)
        Me.sub_btnSearch.Name = "sub_btnSearch"
        Me.sub_btnSearch.Size = New System.Drawing.Size(71, 23)
        Me.sub_btnSearch.TabIndex = 12
        Me.sub_btnSearch.Text = "Search"
        Me.sub_btnSearch.UseVisualStyleBackColor = True
        '
        'sub_btnDelete
        '
        Me.sub_btnDelete.Enabled = False
        Me.sub_btnDelete.Location = New System.Drawing.Point(24, 96)
        Me.sub_btnDelete.Name = "sub_btnDelete"
        Me.sub_btnDelete.Size = New System.Drawing.Size(69, 23)
        Me.sub_btnDelete.TabIndex = 11
        Me.sub_btnDelete.Text = "Delete"
        Me.sub_btnDelete.UseVisualStyleBackColor = True
        '
        'sub_pictureBox
        '
        Me.sub_pictureBox.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sub_pictureBox.Image = CType(resources.GetObject("sub_pictureBox.Image"), System.Drawing.Image)
        Me.sub_pictureBox.Location = New System.Drawing.Point(3, 415)
        Me.sub_pictureBox.Name = "sub_pictureBox"
        Me.sub_pictureBox.Size = New System.Drawing.Size(249, 52)
        Me.sub_pictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.sub_pictureBox.TabIndex = 23
        Me.sub_pictureBox.TabStop = False
        '
        'sub_panelBtm
        '
        Me.sub_panelBtm.Controls.Add(Me.sub_txtStatus)
        Me.sub_panelBtm.Controls.Add(Me.sub_progressBar)
        Me.sub_panelBtm.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.sub_panelBtm.Location = New System.Drawing.Point(3, 467)
        Me.sub_panelBtm.Name = "sub_panelBtm"
        Me.sub_panelBtm.Size = New System.Drawing.Size(249, 19)
        Me.sub_panelBtm.TabIndex = 22
        '
        'sub_txtStatus
        '
        Me.sub_txtStatus.Location = New System.Drawing.Point(170, 0)
        Me.sub_txtStatus.Name = "sub_txtStatus"
        Me.sub_txtStatus.ReadOnly = True
        Me.sub_txtStatus.Size = New System.Drawing.Size(140, 20)
        Me.sub_txtStatus.TabIndex = 1
        Me.sub_txtStatus.Text = "Status : "
        '
        'sub_progressBar
        '
        Me.sub_progressBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.sub_progressBar.Location = New System.Drawing.Point(0, 0)
        Me.sub_progressBar.Name = "sub_progressBar"
        Me.sub_progressBar.Size = New System.Drawing.Size(170, 19)
        Me.sub_progressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.sub_progressBar.TabIndex = 0
        '
        'tabUnverified
        '
        Me.tabUnverified.Controls.Add(Me.unverified_splitCon)
        Me.tabUnverified.Controls.Add(Me.unverified_PictureBox)
        Me.tabUnverified.Controls.Add(Me.unverified_panelBtm)
        Me.tabUnverified.Location = New System.Drawing.Point(4, 22)
        Me.tabUnverified.Name = "tabUnverified"
        Me.tabUnverified.Padding = New System.Windows.Forms.Padding(10, 6, 10, 10)
        Me.tabUnverified.Size = New System.Drawing.Size(269, 524)
        Me.tabUnverified.TabIndex = 0
        Me.tabUnverified.Text = "Unverified"
        Me.tabUnverified.UseVisualStyleBackColor = True
        '
        'unverified_splitCon
        '
        Me.unverified_splitCon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.unverified_splitCon.Location = New System.Drawing.Point(10, 6)
        Me.unverified_splitCon.Name = "unverified_splitCon"
        Me.unverified_splitCon.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'unverified_splitCon.Panel1
        '
        Me.unverified_splitCon.Panel1.Controls.Add(Me.unverified_listviewMail)
        Me.unverified_splitCon.Panel1.Controls.Add(Me.unverified_panelPage)
        Me.unverified_splitCon.Panel1.Controls.Add(Me.unverified_panelHdr)
        '
        'unverified_splitCon.Panel2
        '
        Me.unverified_splitCon.Panel2.Controls.Add(Me.rhTxtDetail)
        Me.unverified_splitCon.Size = New System.Drawing.Size(249, 437)
        Me.unverified_splitCon.SplitterDistance = 290
        Me.unverified_splitCon.TabIndex = 7
        '
        'unverified_listviewMail
        '
        Me.unverified_listviewMail.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.unverified_headerFrom, Me.unverified_headerSubject, Me.unverified_headerDate})
        Me.unverified_listviewMail.ContextMenuStrip = Me.contextMenuMain
        Me.unverified_listviewMail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.unverified_listviewMail.FullRowSelect = True
        Me.unverified_listviewMail.HideSelection = False
        Me.unverified_listviewMail.Location = New System.Drawing.Point(0, 105)
        Me.unverified_listviewMail.MultiSelect = False
        Me.unverified_listviewMail.Name = "unverified_listviewMail"
        Me.unverified_listviewMail.Size = New System.Drawing.Size(249, 185)
        Me.unverified_listviewMail.TabIndex = 0
        Me.unverified_listviewMail.UseCompatibleStateImageBehavior = False
        Me.unverified_listviewMail.View = System.Windows.Forms.View.Details
        '
        'unverified_headerFrom
        '
        Me.unverified_headerFrom.Text = "From"
        Me.unverified_headerFrom.Width = 100
        '
        'unverified_headerSubject
        '
        Me.unverified_headerSubject.Text = "Subject"
        Me.unverified_headerSubject.Width = 90
        '
        'unverified_headerDate
        '
        Me.unverified_headerDate.Text = "Date"
        Me.unverified_headerDate.Width = 110
        '
        'unverified_panelPage
        '
        Me.unverified_panelPage.Dock = System.Windows.Forms.DockStyle.Top
        Me.unverified_panelPage.Location = New System.Drawing.Point(0, 90)
        Me.unverified_panelPage.Name = "unverified_panelPage"
        Me.unverified_panelPage.Size = New System.Drawing.Size(249, 15)
        Me.unverified_panelPage.TabIndex = 3
        '
        'unverified_panelHdr
        '
        Me.unverified_panelHdr.Controls.Add(Me.unverified_txtSearch)
        Me.unverified_panelHdr.Controls.Add(Me.unverified_btnDelete)
        Me.unverified_panelHdr.Controls.Add(Me.unverified_btnAuthorize)
        Me.unverified_panelHdr.Controls.Add(Me.unverified_comboSearch)
        Me.unverified_panelHdr.Controls.Add(Me.unverified_btnSearch)
        Me.unverified_panelHdr.Dock = System.Windows.Forms.DockStyle.Top
        Me.unverified_panelHdr.Location = New System.Drawing.Point(0, 0)
        Me.unverified_panelHdr.Name = "unverified_panelHdr"
        Me.unverified_panelHdr.Size = New System.Drawing.Size(249, 90)
        Me.unverified_panelHdr.TabIndex = 2
        '
        'unverified_txtSearch
        '
        Me.unverified_txtSearch.AcceptsReturn = True
        Me.unverified_txtSearch.Location = New System.Drawing.Point(6, 63)
        Me.unverified_txtSearch.Name = "unverified_txtSearch"
        Me.unverified_txtSearch.Size = New System.Drawing.Size(188, 20)
        Me.unverified_txtSearch.TabIndex = 4
        Me.unverified_txtSearch.Text = UNVERIFIED_TEXTBOX_DEFAULT
        '
        'unverified_btnDelete
        '
        Me.unverified_btnDelete.Enabled = False
        Me.unverified_btnDelete.Location = New System.Drawing.Point(125, 5)
        Me.unverified_btnDelete.Name = "unverified_btnDelete"
        Me.unverified_btnDelete.Size = New System.Drawing.Size(69, 23)
        Me.unverified_btnDelete.TabIndex = 2
        Me.unverified_btnDelete.Text = "Delete"
        Me.unverified_btnDelete.UseVisualStyleBackColor = True
        '
        'unverified_btnAuthorize
        '
        Me.unverified_btnAuthorize.Enabled = False
        Me.unverified_btnAuthorize.Location = New System.Drawing.Point(22, 5)
        Me.unverified_btnAuthorize.Name = "unverified_btnAuthorize"
        Me.unverified_btnAuthorize.Size = New System.Drawing.Size(69, 23)
        Me.unverified_btnAuthorize.TabIndex = 1
        Me.unverified_btnAuthorize.Text = "Authorize"
        Me.unverified_btnAuthorize.UseVisualStyleBackColor = True
        '
        'unverified_comboSearch
        '
        Me.unverified_comboSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.unverified_comboSearch.FormattingEnabled = True
        Me.unverified_comboSearch.Items.AddRange(New Object() {"From", "To", "Subject"})
        Me.unverified_comboSearch.Location = New System.Drawing.Point(6, 34)
        Me.unverified_comboSearch.Name = "unverified_comboSearch"
        Me.unverified_comboSearch.Size = New System.Drawing.Size(121, 21)
        Me.unverified_comboSearch.TabIndex = 0
        '
        'unverified_btnSearch
        '
        Me.unverified_btnSearch.Location = New System.Drawing.Point(135, 34)
        Me.unverified_btnSearch.Name = "unverified_btnSearch"
        Me.unverified_btnSearch.Size = New System.Drawing.Size(59, 23)
        Me.unverified_btnSearch.TabIndex = 3
        Me.unverified_btnSearch.Text = "Search"
        Me.unverified_btnSearch.UseVisualStyleBackColor = True
        '
        'rhTxtDetail
        '
        Me.rhTxtDetail.BorderColor = System.Drawing.Color.Transparent
        Me.rhTxtDetail.BorderWidth = 10
        Me.rhTxtDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rhTxtDetail.FixedSingleLineColor = System.Drawing.Color.CadetBlue
        Me.rhTxtDetail.FixedSingleLineWidth = 1
        Me.rhTxtDetail.Location = New System.Drawing.Point(0, 0)
        Me.rhTxtDetail.Name = "rhTxtDetail"
        Me.rhTxtDetail.ReadOnly = True
        Me.rhTxtDetail.Size = New System.Drawing.Size(249, 143)
        Me.rhTxtDetail.TabIndex = 0
        Me.rhTxtDetail.Text = ""
        '
        'unverified_PictureBox
        '
        Me.unverified_PictureBox.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.unverified_PictureBox.Image = CType(resources.GetObject("unverified_PictureBox.Image"), System.Drawing.Image)
        Me.unverified_PictureBox.Location = New System.Drawing.Point(10, 443)
        Me.unverified_PictureBox.Name = "unverified_PictureBox"
        Me.unverified_PictureBox.Size = New System.Drawing.Size(249, 52)
        Me.unverified_PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.unverified_PictureBox.TabIndex = 6
        Me.unverified_PictureBox.TabStop = False
        '
        'unverified_panelBtm
        '
        Me.unverified_panelBtm.Controls.Add(Me.unverified_txtStatus)
        Me.unverified_panelBtm.Controls.Add(Me.unverified_ProgressBar)
        Me.unverified_panelBtm.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.unverified_panelBtm.Location = New System.Drawing.Point(10, 495)
        Me.unverified_panelBtm.Name = "unverified_panelBtm"
        Me.unverified_panelBtm.Size = New System.Drawing.Size(249, 19)
        Me.unverified_panelBtm.TabIndex = 5
        '
        'unverified_txtStatus
        '
        Me.unverified_txtStatus.Location = New System.Drawing.Point(170, 0)
        Me.unverified_txtStatus.Name = "unverified_txtStatus"
        Me.unverified_txtStatus.ReadOnly = True
        Me.unverified_txtStatus.Size = New System.Drawing.Size(140, 20)
        Me.unverified_txtStatus.TabIndex = 1
        Me.unverified_txtStatus.Text = "Status : "
        '
        'unverified_ProgressBar
        '
        Me.unverified_ProgressBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.unverified_ProgressBar.Location = New System.Drawing.Point(0, 0)
        Me.unverified_ProgressBar.MarqueeAnimationSpeed = 0
        Me.unverified_ProgressBar.Name = "unverified_ProgressBar"
        Me.unverified_ProgressBar.Size = New System.Drawing.Size(170, 19)
        Me.unverified_ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.unverified_ProgressBar.TabIndex = 0
        '
        'tbRenroVik
        '
        Me.tbRenroVik.Controls.Add(Me.tabUnverified)
        Me.tbRenroVik.Controls.Add(Me.tabSendersHdr)
        Me.tbRenroVik.Controls.Add(Me.tabConfig)
        Me.tbRenroVik.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRenroVik.Location = New System.Drawing.Point(3, 0)
        Me.tbRenroVik.Name = "tbRenroVik"
        Me.tbRenroVik.SelectedIndex = 0
        Me.tbRenroVik.Size = New System.Drawing.Size(277, 550)
        Me.tbRenroVik.TabIndex = 7
        '
        'ucMyPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.Controls.Add(Me.tbRenroVik)
        Me.Controls.Add(Me.Splitter1)
        Me.MinimumSize = New System.Drawing.Size(280, 550)
        Me.Name = "ucMyPanel"
        Me.Size = New System.Drawing.Size(280, 550)
        tabSenders.ResumeLayout(False)
        Me.contextMenuSub.ResumeLayout(False)
        Me.sender_panelHeader.ResumeLayout(False)
        Me.sender_panelHeader.PerformLayout()
        CType(Me.sender_picturebox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sender_panelBtm.ResumeLayout(False)
        Me.sender_panelBtm.PerformLayout()
        Me.contextMenuMain.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        CType(Me.help_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabConfig.ResumeLayout(False)
        Me.tabConfig.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.config_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSendersHdr.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tabDomains.ResumeLayout(False)
        Me.domain_panelHeader.ResumeLayout(False)
        Me.domain_panelHeader.PerformLayout()
        CType(Me.domain_pictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.domain_panelBtm.ResumeLayout(False)
        Me.domain_panelBtm.PerformLayout()
        Me.tabMailingLists.ResumeLayout(False)
        Me.mailing_panelHeader.ResumeLayout(False)
        Me.mailing_panelHeader.PerformLayout()
        CType(Me.mailing_pictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mailing_panelBtm.ResumeLayout(False)
        Me.mailing_panelBtm.PerformLayout()
        Me.tabSubAddresses.ResumeLayout(False)
        Me.sub_panelHeader.ResumeLayout(False)
        Me.sub_panelHeader.PerformLayout()
        CType(Me.sub_pictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sub_panelBtm.ResumeLayout(False)
        Me.sub_panelBtm.PerformLayout()
        Me.tabUnverified.ResumeLayout(False)
        Me.unverified_splitCon.Panel1.ResumeLayout(False)
        Me.unverified_splitCon.Panel2.ResumeLayout(False)
        Me.unverified_splitCon.ResumeLayout(False)
        Me.unverified_panelHdr.ResumeLayout(False)
        Me.unverified_panelHdr.PerformLayout()
        CType(Me.unverified_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.unverified_panelBtm.ResumeLayout(False)
        Me.unverified_panelBtm.PerformLayout()
        Me.tbRenroVik.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
