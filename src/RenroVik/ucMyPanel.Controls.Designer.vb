Namespace RenroVik
Partial Class ucMyPanel
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents global_timer As System.Windows.Forms.Timer
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents labelUnknown As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents contextMenuMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AuthorizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextMenuSub As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlockToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents help_linkWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents tabConfig As System.Windows.Forms.TabPage
    Friend WithEvents configure_lbUserInfo As System.Windows.Forms.Label
    Friend WithEvents configure_btnClear As System.Windows.Forms.Button
    Friend WithEvents configure_btnSave As System.Windows.Forms.Button
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents lbUsername As System.Windows.Forms.Label
    Friend WithEvents lbAPIKey As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtAPIKey As System.Windows.Forms.TextBox
    Friend WithEvents tabSendersHdr As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents sender_listview As System.Windows.Forms.ListView
    Friend WithEvents sender_headerEmail As System.Windows.Forms.ColumnHeader
    Friend WithEvents sender_headerName As System.Windows.Forms.ColumnHeader
    Friend WithEvents sender_headerDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents sender_headerSource As System.Windows.Forms.ColumnHeader
    Friend WithEvents sender_panelHeader As System.Windows.Forms.Panel
    Friend WithEvents sender_labPageStatus As System.Windows.Forms.Label
    Friend WithEvents sender_comboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents sender_panelPage As System.Windows.Forms.Panel
    Friend WithEvents sender_btnBlock As System.Windows.Forms.Button
    Friend WithEvents sender_btnAuthorize As System.Windows.Forms.Button
    Friend WithEvents sender_txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents sender_btnSearch As System.Windows.Forms.Button
    Friend WithEvents sender_btnDelete As System.Windows.Forms.Button
    Friend WithEvents sender_picturebox As System.Windows.Forms.PictureBox
End Class
End Namespace
