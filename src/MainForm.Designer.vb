<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TOOLSTNEW = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CURRUSER = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.HelpContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutSecuriSendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshInboxFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendMessageToSecuriSendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MSGOPTIONS = New System.Windows.Forms.ToolStripSeparator()
        Me.REPLYBUTTON = New System.Windows.Forms.ToolStripButton()
        Me.TEMP = New System.Windows.Forms.ToolStripLabel()
        Me.CURRPASS = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AD_LABEL = New System.Windows.Forms.ToolStripLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.INBOXLIST = New System.Windows.Forms.ListBox()
        Me.MSGSUBJECT = New System.Windows.Forms.Label()
        Me.MSGFROM = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.VIEWERBOX = New System.Windows.Forms.RichTextBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ToolStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TOOLSTNEW, Me.ToolStripLabel2, Me.ToolStripSeparator2, Me.CURRUSER, Me.ToolStripButton3, Me.ToolStripDropDownButton1, Me.MSGOPTIONS, Me.REPLYBUTTON, Me.TEMP, Me.CURRPASS, Me.ToolStripSeparator1, Me.AD_LABEL})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(701, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TOOLSTNEW
        '
        Me.TOOLSTNEW.Image = My.Resources.Resources._New
        Me.TOOLSTNEW.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TOOLSTNEW.Name = "TOOLSTNEW"
        Me.TOOLSTNEW.Size = New System.Drawing.Size(51, 22)
        Me.TOOLSTNEW.Text = "New"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Image = My.Resources.Resources.Save
        Me.ToolStripLabel2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(121, 22)
        Me.ToolStripLabel2.Text = "Receive Messages"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'CURRUSER
        '
        Me.CURRUSER.Image = My.Resources.Resources.User
        Me.CURRUSER.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CURRUSER.Name = "CURRUSER"
        Me.CURRUSER.Size = New System.Drawing.Size(75, 22)
        Me.CURRUSER.Text = "Loading..."
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripButton3.Text = "Logout"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpContentsToolStripMenuItem, Me.AboutSecuriSendToolStripMenuItem, Me.ToolStripSeparator3, Me.CheckForUpdatesToolStripMenuItem, Me.RefreshInboxFileToolStripMenuItem, Me.SendMessageToSecuriSendToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.Help
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "Help"
        '
        'HelpContentsToolStripMenuItem
        '
        Me.HelpContentsToolStripMenuItem.Name = "HelpContentsToolStripMenuItem"
        Me.HelpContentsToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.HelpContentsToolStripMenuItem.Text = "Help Contents"
        '
        'AboutSecuriSendToolStripMenuItem
        '
        Me.AboutSecuriSendToolStripMenuItem.Name = "AboutSecuriSendToolStripMenuItem"
        Me.AboutSecuriSendToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AboutSecuriSendToolStripMenuItem.Text = "About SecuriSend"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(221, 6)
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates"
        '
        'RefreshInboxFileToolStripMenuItem
        '
        Me.RefreshInboxFileToolStripMenuItem.Name = "RefreshInboxFileToolStripMenuItem"
        Me.RefreshInboxFileToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.RefreshInboxFileToolStripMenuItem.Text = "Refresh Inbox File"
        '
        'SendMessageToSecuriSendToolStripMenuItem
        '
        Me.SendMessageToSecuriSendToolStripMenuItem.Name = "SendMessageToSecuriSendToolStripMenuItem"
        Me.SendMessageToSecuriSendToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SendMessageToSecuriSendToolStripMenuItem.Text = "Send Message to SecuriSend"
        '
        'MSGOPTIONS
        '
        Me.MSGOPTIONS.Name = "MSGOPTIONS"
        Me.MSGOPTIONS.Size = New System.Drawing.Size(6, 25)
        Me.MSGOPTIONS.Visible = False
        '
        'REPLYBUTTON
        '
        Me.REPLYBUTTON.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.REPLYBUTTON.Image = CType(resources.GetObject("REPLYBUTTON.Image"), System.Drawing.Image)
        Me.REPLYBUTTON.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.REPLYBUTTON.Name = "REPLYBUTTON"
        Me.REPLYBUTTON.Size = New System.Drawing.Size(40, 22)
        Me.REPLYBUTTON.Text = "Reply"
        Me.REPLYBUTTON.Visible = False
        '
        'TEMP
        '
        Me.TEMP.Name = "TEMP"
        Me.TEMP.Size = New System.Drawing.Size(34, 22)
        Me.TEMP.Text = "none"
        Me.TEMP.Visible = False
        '
        'CURRPASS
        '
        Me.CURRPASS.Name = "CURRPASS"
        Me.CURRPASS.Size = New System.Drawing.Size(34, 22)
        Me.CURRPASS.Text = "none"
        Me.CURRPASS.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'AD_LABEL
        '
        Me.AD_LABEL.IsLink = True
        Me.AD_LABEL.Name = "AD_LABEL"
        Me.AD_LABEL.Size = New System.Drawing.Size(252, 22)
        Me.AD_LABEL.Text = "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.INBOXLIST)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(701, 412)
        Me.SplitContainer1.SplitterDistance = 224
        Me.SplitContainer1.TabIndex = 1
        '
        'INBOXLIST
        '
        Me.INBOXLIST.BackColor = System.Drawing.SystemColors.Control
        Me.INBOXLIST.Dock = System.Windows.Forms.DockStyle.Fill
        Me.INBOXLIST.FormattingEnabled = True
        Me.INBOXLIST.Items.AddRange(New Object() {"No items in Inbox"})
        Me.INBOXLIST.Location = New System.Drawing.Point(0, 0)
        Me.INBOXLIST.Margin = New System.Windows.Forms.Padding(10)
        Me.INBOXLIST.Name = "INBOXLIST"
        Me.INBOXLIST.Size = New System.Drawing.Size(224, 412)
        Me.INBOXLIST.TabIndex = 0
        '
        'MSGSUBJECT
        '
        Me.MSGSUBJECT.AutoSize = True
        Me.MSGSUBJECT.Location = New System.Drawing.Point(54, 26)
        Me.MSGSUBJECT.Name = "MSGSUBJECT"
        Me.MSGSUBJECT.Size = New System.Drawing.Size(10, 13)
        Me.MSGSUBJECT.TabIndex = 4
        Me.MSGSUBJECT.Text = " "
        '
        'MSGFROM
        '
        Me.MSGFROM.AutoSize = True
        Me.MSGFROM.Location = New System.Drawing.Point(54, 5)
        Me.MSGFROM.Name = "MSGFROM"
        Me.MSGFROM.Size = New System.Drawing.Size(10, 13)
        Me.MSGFROM.TabIndex = 3
        Me.MSGFROM.Text = " "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(-1, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Subject"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "From"
        '
        'VIEWERBOX
        '
        Me.VIEWERBOX.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.VIEWERBOX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VIEWERBOX.Location = New System.Drawing.Point(0, 0)
        Me.VIEWERBOX.Margin = New System.Windows.Forms.Padding(10)
        Me.VIEWERBOX.Name = "VIEWERBOX"
        Me.VIEWERBOX.ReadOnly = True
        Me.VIEWERBOX.Size = New System.Drawing.Size(473, 362)
        Me.VIEWERBOX.TabIndex = 0
        Me.VIEWERBOX.Text = ""
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.MSGSUBJECT)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.MSGFROM)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.VIEWERBOX)
        Me.SplitContainer2.Size = New System.Drawing.Size(473, 412)
        Me.SplitContainer2.SplitterDistance = 46
        Me.SplitContainer2.TabIndex = 5
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(701, 437)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.Text = "SecuriSend"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents HelpContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutSecuriSendToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents INBOXLIST As System.Windows.Forms.ListBox
    Friend WithEvents VIEWERBOX As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TOOLSTNEW As System.Windows.Forms.ToolStripButton
    Friend WithEvents MSGOPTIONS As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents REPLYBUTTON As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MSGFROM As System.Windows.Forms.Label
    Friend WithEvents MSGSUBJECT As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CURRPASS As System.Windows.Forms.ToolStripLabel
    Friend WithEvents RefreshInboxFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendMessageToSecuriSendToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CURRUSER As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AD_LABEL As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TEMP As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer

End Class
