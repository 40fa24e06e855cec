Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtToFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkReplaceZero As System.Windows.Forms.CheckBox
    Friend WithEvents txtReplaceZero As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkSyncPhone As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncEmail As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncNotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncAddress As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Timers.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents pnlFromOutlook As System.Windows.Forms.Panel
    Friend WithEvents optInclude As System.Windows.Forms.RadioButton
    Friend WithEvents txtCategory As System.Windows.Forms.TextBox
    Friend WithEvents txtFromFolder As System.Windows.Forms.TextBox
    Friend WithEvents optExclude As System.Windows.Forms.RadioButton
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents lblFromFolder As System.Windows.Forms.Label
    Friend WithEvents optOutlook As System.Windows.Forms.RadioButton
    Friend WithEvents optNotes As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.lblStatus = New System.Windows.Forms.Label
        Me.btnStart = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtToFolder = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnAbout = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkReplaceZero = New System.Windows.Forms.CheckBox
        Me.txtReplaceZero = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkSyncPhone = New System.Windows.Forms.CheckBox
        Me.chkSyncEmail = New System.Windows.Forms.CheckBox
        Me.chkSyncNotes = New System.Windows.Forms.CheckBox
        Me.chkSyncAddress = New System.Windows.Forms.CheckBox
        Me.Timer1 = New System.Timers.Timer
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.pnlFromOutlook = New System.Windows.Forms.Panel
        Me.optInclude = New System.Windows.Forms.RadioButton
        Me.txtCategory = New System.Windows.Forms.TextBox
        Me.txtFromFolder = New System.Windows.Forms.TextBox
        Me.lblCategory = New System.Windows.Forms.Label
        Me.lblFromFolder = New System.Windows.Forms.Label
        Me.optExclude = New System.Windows.Forms.RadioButton
        Me.optOutlook = New System.Windows.Forms.RadioButton
        Me.optNotes = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFromOutlook.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(16, 331)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(256, 24)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Ready"
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(16, 366)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.TabIndex = 3
        Me.btnStart.Text = "Start"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 216)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Folder"
        '
        'txtToFolder
        '
        Me.txtToFolder.Location = New System.Drawing.Point(98, 213)
        Me.txtToFolder.Name = "txtToFolder"
        Me.txtToFolder.Size = New System.Drawing.Size(200, 20)
        Me.txtToFolder.TabIndex = 7
        Me.txtToFolder.Text = "Mobile Contacts"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 23)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "From"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(53, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(41, 166)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 23)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "To"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 315)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Status"
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(104, 366)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.TabIndex = 17
        Me.btnAbout.Text = "About..."
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(16, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(344, 2)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Label7"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(17, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(344, 2)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Label8"
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(17, 307)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(344, 2)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Label9"
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(17, 358)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(344, 2)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Label10"
        '
        'chkReplaceZero
        '
        Me.chkReplaceZero.Checked = True
        Me.chkReplaceZero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReplaceZero.Location = New System.Drawing.Point(20, 277)
        Me.chkReplaceZero.Name = "chkReplaceZero"
        Me.chkReplaceZero.Size = New System.Drawing.Size(263, 24)
        Me.chkReplaceZero.TabIndex = 22
        Me.chkReplaceZero.Text = "Replace leading zeros in phone numbers with"
        '
        'txtReplaceZero
        '
        Me.txtReplaceZero.Location = New System.Drawing.Point(269, 279)
        Me.txtReplaceZero.Name = "txtReplaceZero"
        Me.txtReplaceZero.Size = New System.Drawing.Size(35, 20)
        Me.txtReplaceZero.TabIndex = 23
        Me.txtReplaceZero.Text = "+46"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 239)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 16)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Synchronize"
        '
        'chkSyncPhone
        '
        Me.chkSyncPhone.Checked = True
        Me.chkSyncPhone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSyncPhone.Location = New System.Drawing.Point(98, 234)
        Me.chkSyncPhone.Name = "chkSyncPhone"
        Me.chkSyncPhone.Size = New System.Drawing.Size(107, 24)
        Me.chkSyncPhone.TabIndex = 25
        Me.chkSyncPhone.Text = "Phone numbers"
        '
        'chkSyncEmail
        '
        Me.chkSyncEmail.Location = New System.Drawing.Point(98, 253)
        Me.chkSyncEmail.Name = "chkSyncEmail"
        Me.chkSyncEmail.Size = New System.Drawing.Size(117, 24)
        Me.chkSyncEmail.TabIndex = 26
        Me.chkSyncEmail.Text = "Email"
        '
        'chkSyncNotes
        '
        Me.chkSyncNotes.Location = New System.Drawing.Point(213, 253)
        Me.chkSyncNotes.Name = "chkSyncNotes"
        Me.chkSyncNotes.Size = New System.Drawing.Size(117, 24)
        Me.chkSyncNotes.TabIndex = 28
        Me.chkSyncNotes.Text = "Notes"
        '
        'chkSyncAddress
        '
        Me.chkSyncAddress.Location = New System.Drawing.Point(213, 234)
        Me.chkSyncAddress.Name = "chkSyncAddress"
        Me.chkSyncAddress.Size = New System.Drawing.Size(123, 24)
        Me.chkSyncAddress.TabIndex = 27
        Me.chkSyncAddress.Text = "Address"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.SynchronizingObject = Me
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.ContextMenu = Me.ContextMenu1
        Me.NotifyIcon1.Text = "Contacts Syncronizer"
        Me.NotifyIcon1.Visible = True
        '
        'mnuOpen
        '
        Me.mnuOpen.DefaultItem = True
        Me.mnuOpen.Index = 0
        Me.mnuOpen.Text = "Open"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpen})
        '
        'pnlFromOutlook
        '
        Me.pnlFromOutlook.BackColor = System.Drawing.SystemColors.Control
        Me.pnlFromOutlook.Controls.Add(Me.optInclude)
        Me.pnlFromOutlook.Controls.Add(Me.txtCategory)
        Me.pnlFromOutlook.Controls.Add(Me.txtFromFolder)
        Me.pnlFromOutlook.Controls.Add(Me.lblCategory)
        Me.pnlFromOutlook.Controls.Add(Me.lblFromFolder)
        Me.pnlFromOutlook.Controls.Add(Me.optExclude)
        Me.pnlFromOutlook.Location = New System.Drawing.Point(10, 65)
        Me.pnlFromOutlook.Name = "pnlFromOutlook"
        Me.pnlFromOutlook.Size = New System.Drawing.Size(348, 88)
        Me.pnlFromOutlook.TabIndex = 29
        '
        'optInclude
        '
        Me.optInclude.Checked = True
        Me.optInclude.Location = New System.Drawing.Point(88, 52)
        Me.optInclude.Name = "optInclude"
        Me.optInclude.Size = New System.Drawing.Size(256, 16)
        Me.optInclude.TabIndex = 16
        Me.optInclude.TabStop = True
        Me.optInclude.Text = "Include Contacts in this Category"
        '
        'txtCategory
        '
        Me.txtCategory.Location = New System.Drawing.Point(88, 28)
        Me.txtCategory.Name = "txtCategory"
        Me.txtCategory.Size = New System.Drawing.Size(200, 20)
        Me.txtCategory.TabIndex = 15
        Me.txtCategory.Text = "Mobile Contact"
        Me.ToolTip1.SetToolTip(Me.txtCategory, "Leave Category field blank to synchronize all contacts.")
        '
        'txtFromFolder
        '
        Me.txtFromFolder.Enabled = False
        Me.txtFromFolder.Location = New System.Drawing.Point(88, 4)
        Me.txtFromFolder.Name = "txtFromFolder"
        Me.txtFromFolder.Size = New System.Drawing.Size(200, 20)
        Me.txtFromFolder.TabIndex = 13
        Me.txtFromFolder.Text = "Default Outlook Contacts Folder"
        '
        'lblCategory
        '
        Me.lblCategory.Location = New System.Drawing.Point(6, 30)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(56, 16)
        Me.lblCategory.TabIndex = 14
        Me.lblCategory.Text = "Category"
        '
        'lblFromFolder
        '
        Me.lblFromFolder.Location = New System.Drawing.Point(6, 6)
        Me.lblFromFolder.Name = "lblFromFolder"
        Me.lblFromFolder.Size = New System.Drawing.Size(56, 16)
        Me.lblFromFolder.TabIndex = 12
        Me.lblFromFolder.Text = "Folder"
        '
        'optExclude
        '
        Me.optExclude.Location = New System.Drawing.Point(88, 68)
        Me.optExclude.Name = "optExclude"
        Me.optExclude.Size = New System.Drawing.Size(256, 16)
        Me.optExclude.TabIndex = 17
        Me.optExclude.Text = "Exclude Contacts in this Category"
        '
        'optOutlook
        '
        Me.optOutlook.Checked = True
        Me.optOutlook.Location = New System.Drawing.Point(98, 46)
        Me.optOutlook.Name = "optOutlook"
        Me.optOutlook.Size = New System.Drawing.Size(91, 16)
        Me.optOutlook.TabIndex = 30
        Me.optOutlook.TabStop = True
        Me.optOutlook.Text = "Outlook"
        '
        'optNotes
        '
        Me.optNotes.Enabled = False
        Me.optNotes.Location = New System.Drawing.Point(177, 46)
        Me.optNotes.Name = "optNotes"
        Me.optNotes.Size = New System.Drawing.Size(91, 16)
        Me.optNotes.TabIndex = 31
        Me.optNotes.Text = "Lotus Notes"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 16)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Email System"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 16)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Email System"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(98, 192)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 16)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Outlook"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(374, 406)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.optNotes)
        Me.Controls.Add(Me.optOutlook)
        Me.Controls.Add(Me.chkSyncPhone)
        Me.Controls.Add(Me.txtReplaceZero)
        Me.Controls.Add(Me.chkReplaceZero)
        Me.Controls.Add(Me.txtToFolder)
        Me.Controls.Add(Me.pnlFromOutlook)
        Me.Controls.Add(Me.chkSyncNotes)
        Me.Controls.Add(Me.chkSyncAddress)
        Me.Controls.Add(Me.chkSyncEmail)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnStart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Contacts Synchronizer"
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFromOutlook.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
