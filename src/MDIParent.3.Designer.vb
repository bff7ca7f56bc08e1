Partial Class MDIParent
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuallowedsetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuforwardallowed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuforwardnotallowed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuforwardallowedsetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnustartforward As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnustopforward As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents startforwardtool As System.Windows.Forms.ToolStripButton
    Friend WithEvents stopforwardtool As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnusetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudetect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuoutboxdir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnusmsdetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents manualinboxwebtool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuinboxtodir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudeletesms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudelinbox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudeloutbox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudelsent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudelfailure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuimeiinfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuinit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HTTPAPIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HTTPStartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserManagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StudentKeywordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapSIMNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblfail As System.Windows.Forms.Label
    Friend WithEvents lblsuc As System.Windows.Forms.Label
    Friend WithEvents lblout As System.Windows.Forms.Label
    Friend WithEvents lblin As System.Windows.Forms.Label
    Friend WithEvents WebSiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdAutoReplyEntry As System.Windows.Forms.Button
    Friend WithEvents lblAutoReply As System.Windows.Forms.Label
    Friend WithEvents DeleteAReplyEntriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NotAllowedMessageMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
