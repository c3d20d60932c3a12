<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewSitemapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.GenerateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lstPages = New System.Windows.Forms.ListView
        Me.Type = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Page = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Table = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Field = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Where = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Frequency = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Priority = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.nudRowLimit = New System.Windows.Forms.NumericUpDown
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.txtOutput = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdBuildCS = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSite = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCS = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpSitemap = New System.Windows.Forms.GroupBox
        Me.cmdGen = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdDel = New System.Windows.Forms.Button
        Me.grpPage = New System.Windows.Forms.GroupBox
        Me.lblFld = New System.Windows.Forms.Label
        Me.chkDyn = New System.Windows.Forms.CheckBox
        Me.cmbPri = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbFreq = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtWhere = New System.Windows.Forms.TextBox
        Me.lblWhere = New System.Windows.Forms.Label
        Me.lblField = New System.Windows.Forms.Label
        Me.cmbField = New System.Windows.Forms.ComboBox
        Me.cmbTable = New System.Windows.Forms.ComboBox
        Me.lblTable = New System.Windows.Forms.Label
        Me.txtPage = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.lnkConnect = New System.Windows.Forms.LinkLabel
        Me.sfd = New System.Windows.Forms.SaveFileDialog
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.ss = New System.Windows.Forms.StatusStrip
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tspBar = New System.Windows.Forms.ToolStripProgressBar
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudRowLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSitemap.SuspendLayout()
        Me.grpPage.SuspendLayout()
        Me.ss.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(730, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewSitemapToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator1, Me.GenerateToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewSitemapToolStripMenuItem
        '
        Me.NewSitemapToolStripMenuItem.Image = CType(resources.GetObject("NewSitemapToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewSitemapToolStripMenuItem.Name = "NewSitemapToolStripMenuItem"
        Me.NewSitemapToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.NewSitemapToolStripMenuItem.Text = "New Sitemap"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.OpenToolStripMenuItem.Text = "Open Sitemap..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(192, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SaveToolStripMenuItem.Text = "Save Sitemap"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save Sitemap As..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(192, 6)
        '
        'GenerateToolStripMenuItem
        '
        Me.GenerateToolStripMenuItem.Image = CType(resources.GetObject("GenerateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GenerateToolStripMenuItem.Name = "GenerateToolStripMenuItem"
        Me.GenerateToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.GenerateToolStripMenuItem.Text = "Generate Sitemap Files"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(192, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1, Me.RegisterToolStripMenuItem, Me.ToolStripSeparator2, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Image = CType(resources.GetObject("HelpToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.HelpToolStripMenuItem1.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(125, 22)
        Me.HelpToolStripMenuItem1.Text = "Help..."
        '
        'RegisterToolStripMenuItem
        '
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        Me.RegisterToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.RegisterToolStripMenuItem.Text = "Register"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(122, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = CType(resources.GetObject("AboutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'lstPages
        '
        Me.lstPages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstPages.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Type, Me.Page, Me.Table, Me.Field, Me.Where, Me.Frequency, Me.Priority})
        Me.lstPages.FullRowSelect = True
        Me.lstPages.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstPages.HideSelection = False
        Me.lstPages.Location = New System.Drawing.Point(329, 25)
        Me.lstPages.MultiSelect = False
        Me.lstPages.Name = "lstPages"
        Me.lstPages.Size = New System.Drawing.Size(379, 285)
        Me.lstPages.TabIndex = 1
        Me.lstPages.UseCompatibleStateImageBehavior = False
        Me.lstPages.View = System.Windows.Forms.View.Details
        '
        'Type
        '
        Me.Type.Text = "Type"
        Me.Type.Width = 0
        '
        'Page
        '
        Me.Page.Text = "Page"
        Me.Page.Width = 243
        '
        'Table
        '
        Me.Table.Text = "Table"
        Me.Table.Width = 0
        '
        'Field
        '
        Me.Field.Text = "Field"
        Me.Field.Width = 0
        '
        'Where
        '
        Me.Where.Text = "Where"
        Me.Where.Width = 0
        '
        'Frequency
        '
        Me.Frequency.Text = "Frequency"
        Me.Frequency.Width = 70
        '
        'Priority
        '
        Me.Priority.Text = "Priority"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.nudRowLimit)
        Me.GroupBox1.Controls.Add(Me.cmdBrowse)
        Me.GroupBox1.Controls.Add(Me.txtOutput)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cmdBuildCS)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtSite)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCS)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(714, 136)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Site Information"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(674, 65)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "URLs"
        '
        'nudRowLimit
        '
        Me.nudRowLimit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudRowLimit.Location = New System.Drawing.Point(612, 62)
        Me.nudRowLimit.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudRowLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRowLimit.Name = "nudRowLimit"
        Me.nudRowLimit.Size = New System.Drawing.Size(62, 20)
        Me.nudRowLimit.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.nudRowLimit, "Creates a new Sitemap file in the Index after this many URLs. Specification limit" & _
                " is 50000. Decrease this number if uncompressed sitemap files exceeds 10 MB.")
        Me.nudRowLimit.Value = New Decimal(New Integer() {50000, 0, 0, 0})
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowse.Location = New System.Drawing.Point(676, 107)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(32, 23)
        Me.cmdBrowse.TabIndex = 8
        Me.cmdBrowse.Text = "..."
        Me.ToolTip1.SetToolTip(Me.cmdBrowse, "Click here to Browse to folder")
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(112, 109)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(558, 20)
        Me.txtOutput.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtOutput, "Folder where Sitemap files will be saved to. All existing sitemap files will be r" & _
                "emoved from this path during generation.")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(32, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Output Folder:"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(542, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "New file after"
        '
        'cmdBuildCS
        '
        Me.cmdBuildCS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBuildCS.Location = New System.Drawing.Point(676, 17)
        Me.cmdBuildCS.Name = "cmdBuildCS"
        Me.cmdBuildCS.Size = New System.Drawing.Size(32, 23)
        Me.cmdBuildCS.TabIndex = 4
        Me.cmdBuildCS.Text = "..."
        Me.ToolTip1.SetToolTip(Me.cmdBuildCS, "Click here to build a connection string using the Universal Data Link dialog")
        Me.cmdBuildCS.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(110, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(465, 12)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Connection String to website database used for generating dynamic content, must u" & _
            "se OLEDB compatible driver."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(110, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(372, 12)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Top-level website address including trailing forward-slash (e.g.: http://www.mysi" & _
            "te.com/)"
        '
        'txtSite
        '
        Me.txtSite.Location = New System.Drawing.Point(112, 62)
        Me.txtSite.Name = "txtSite"
        Me.txtSite.Size = New System.Drawing.Size(241, 20)
        Me.txtSite.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtSite, "Top-level website address including trailing forward-slash (e.g.: http://www.mysi" & _
                "te.com/)")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(37, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Site Address:"
        '
        'txtCS
        '
        Me.txtCS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCS.Location = New System.Drawing.Point(112, 19)
        Me.txtCS.Name = "txtCS"
        Me.txtCS.Size = New System.Drawing.Size(558, 20)
        Me.txtCS.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtCS, "Connection String to website database used for generating dynamic content, must u" & _
                "se OLEDB compatible driver.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Connection String:"
        '
        'grpSitemap
        '
        Me.grpSitemap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSitemap.Controls.Add(Me.cmdGen)
        Me.grpSitemap.Controls.Add(Me.cmdEdit)
        Me.grpSitemap.Controls.Add(Me.cmdCancel)
        Me.grpSitemap.Controls.Add(Me.cmdOK)
        Me.grpSitemap.Controls.Add(Me.Label6)
        Me.grpSitemap.Controls.Add(Me.cmdDel)
        Me.grpSitemap.Controls.Add(Me.grpPage)
        Me.grpSitemap.Controls.Add(Me.lstPages)
        Me.grpSitemap.Controls.Add(Me.cmdAdd)
        Me.grpSitemap.Location = New System.Drawing.Point(6, 169)
        Me.grpSitemap.Name = "grpSitemap"
        Me.grpSitemap.Size = New System.Drawing.Size(714, 318)
        Me.grpSitemap.TabIndex = 2
        Me.grpSitemap.TabStop = False
        Me.grpSitemap.Text = "Sitemap"
        Me.grpSitemap.Visible = False
        '
        'cmdGen
        '
        Me.cmdGen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdGen.Location = New System.Drawing.Point(263, 285)
        Me.cmdGen.Name = "cmdGen"
        Me.cmdGen.Size = New System.Drawing.Size(60, 23)
        Me.cmdGen.TabIndex = 7
        Me.cmdGen.Text = "Generate"
        Me.ToolTip1.SetToolTip(Me.cmdGen, "Generate Sitemap files to Output Folder")
        Me.cmdGen.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.Location = New System.Drawing.Point(263, 54)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(60, 23)
        Me.cmdEdit.TabIndex = 3
        Me.cmdEdit.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEdit, "Edit Selected Page")
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.Location = New System.Drawing.Point(263, 197)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(60, 23)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Enabled = False
        Me.cmdOK.Location = New System.Drawing.Point(263, 168)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(60, 23)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.cmdOK, "Save Page")
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(326, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Page List:"
        '
        'cmdDel
        '
        Me.cmdDel.Enabled = False
        Me.cmdDel.Location = New System.Drawing.Point(263, 83)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(60, 23)
        Me.cmdDel.TabIndex = 4
        Me.cmdDel.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.cmdDel, "Delete Selected Page")
        Me.cmdDel.UseVisualStyleBackColor = True
        '
        'grpPage
        '
        Me.grpPage.Controls.Add(Me.lblFld)
        Me.grpPage.Controls.Add(Me.chkDyn)
        Me.grpPage.Controls.Add(Me.cmbPri)
        Me.grpPage.Controls.Add(Me.Label8)
        Me.grpPage.Controls.Add(Me.cmbFreq)
        Me.grpPage.Controls.Add(Me.Label7)
        Me.grpPage.Controls.Add(Me.txtWhere)
        Me.grpPage.Controls.Add(Me.lblWhere)
        Me.grpPage.Controls.Add(Me.lblField)
        Me.grpPage.Controls.Add(Me.cmbField)
        Me.grpPage.Controls.Add(Me.cmbTable)
        Me.grpPage.Controls.Add(Me.lblTable)
        Me.grpPage.Controls.Add(Me.txtPage)
        Me.grpPage.Controls.Add(Me.Label1)
        Me.grpPage.Enabled = False
        Me.grpPage.Location = New System.Drawing.Point(6, 19)
        Me.grpPage.Name = "grpPage"
        Me.grpPage.Size = New System.Drawing.Size(251, 289)
        Me.grpPage.TabIndex = 0
        Me.grpPage.TabStop = False
        Me.grpPage.Text = "Page"
        '
        'lblFld
        '
        Me.lblFld.AutoSize = True
        Me.lblFld.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFld.ForeColor = System.Drawing.Color.Blue
        Me.lblFld.Location = New System.Drawing.Point(113, 40)
        Me.lblFld.Name = "lblFld"
        Me.lblFld.Size = New System.Drawing.Size(128, 12)
        Me.lblFld.TabIndex = 56
        Me.lblFld.Text = "@FLD = Replaces Field Value"
        '
        'chkDyn
        '
        Me.chkDyn.AutoSize = True
        Me.chkDyn.Checked = True
        Me.chkDyn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDyn.Location = New System.Drawing.Point(6, 19)
        Me.chkDyn.Name = "chkDyn"
        Me.chkDyn.Size = New System.Drawing.Size(67, 17)
        Me.chkDyn.TabIndex = 55
        Me.chkDyn.Text = "Dynamic"
        Me.ToolTip1.SetToolTip(Me.chkDyn, "Specifies if page is dynamic, based on a database table")
        Me.chkDyn.UseVisualStyleBackColor = True
        '
        'cmbPri
        '
        Me.cmbPri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPri.FormattingEnabled = True
        Me.cmbPri.Items.AddRange(New Object() {"0.0", "0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0"})
        Me.cmbPri.Location = New System.Drawing.Point(6, 258)
        Me.cmbPri.Name = "cmbPri"
        Me.cmbPri.Size = New System.Drawing.Size(121, 21)
        Me.cmbPri.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmbPri, "Priority of this page in relation to others on the site. Default = 0.5")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 242)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Priority:"
        '
        'cmbFreq
        '
        Me.cmbFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFreq.FormattingEnabled = True
        Me.cmbFreq.Items.AddRange(New Object() {"always", "hourly", "daily", "weekly", "monthly", "yearly", "never"})
        Me.cmbFreq.Location = New System.Drawing.Point(6, 218)
        Me.cmbFreq.Name = "cmbFreq"
        Me.cmbFreq.Size = New System.Drawing.Size(121, 21)
        Me.cmbFreq.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmbFreq, "Frequency which this page is expected to change")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 202)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "Change Frequency:"
        '
        'txtWhere
        '
        Me.txtWhere.Location = New System.Drawing.Point(6, 176)
        Me.txtWhere.Name = "txtWhere"
        Me.txtWhere.Size = New System.Drawing.Size(234, 20)
        Me.txtWhere.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtWhere, "Criteria against selected table, to limit returned rows (ie: ProductCode IS NOT N" & _
                "ULL AND ProductName = 'New')")
        '
        'lblWhere
        '
        Me.lblWhere.AutoSize = True
        Me.lblWhere.Location = New System.Drawing.Point(6, 159)
        Me.lblWhere.Name = "lblWhere"
        Me.lblWhere.Size = New System.Drawing.Size(77, 13)
        Me.lblWhere.TabIndex = 49
        Me.lblWhere.Text = "Where Clause:"
        '
        'lblField
        '
        Me.lblField.AutoSize = True
        Me.lblField.Location = New System.Drawing.Point(6, 119)
        Me.lblField.Name = "lblField"
        Me.lblField.Size = New System.Drawing.Size(32, 13)
        Me.lblField.TabIndex = 48
        Me.lblField.Text = "Field:"
        '
        'cmbField
        '
        Me.cmbField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbField.FormattingEnabled = True
        Me.cmbField.Location = New System.Drawing.Point(6, 135)
        Me.cmbField.Name = "cmbField"
        Me.cmbField.Size = New System.Drawing.Size(235, 21)
        Me.cmbField.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbField, "Select field in database table, to substitue in URL where ""@FLD"" is found")
        '
        'cmbTable
        '
        Me.cmbTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTable.FormattingEnabled = True
        Me.cmbTable.Location = New System.Drawing.Point(6, 95)
        Me.cmbTable.Name = "cmbTable"
        Me.cmbTable.Size = New System.Drawing.Size(235, 21)
        Me.cmbTable.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbTable, "Select table in the database which this page is generated from")
        '
        'lblTable
        '
        Me.lblTable.AutoSize = True
        Me.lblTable.Location = New System.Drawing.Point(6, 79)
        Me.lblTable.Name = "lblTable"
        Me.lblTable.Size = New System.Drawing.Size(37, 13)
        Me.lblTable.TabIndex = 45
        Me.lblTable.Text = "Table:"
        '
        'txtPage
        '
        Me.txtPage.Location = New System.Drawing.Point(6, 55)
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(235, 20)
        Me.txtPage.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtPage, "Page filename (ie: static_page.html), use ""@FLD"" in name to subsitute selected da" & _
                "tabase field (ie: dynamic_page.php?ID=@FLD)")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Page:"
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(263, 25)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(60, 23)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.cmdAdd, "Add a new page to the Sitemap")
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'lnkConnect
        '
        Me.lnkConnect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkConnect.Enabled = False
        Me.lnkConnect.Location = New System.Drawing.Point(3, 261)
        Me.lnkConnect.Name = "lnkConnect"
        Me.lnkConnect.Size = New System.Drawing.Size(717, 23)
        Me.lnkConnect.TabIndex = 44
        Me.lnkConnect.TabStop = True
        Me.lnkConnect.Text = "Start Building Sitemap"
        Me.lnkConnect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sfd
        '
        Me.sfd.DefaultExt = "dsa"
        Me.sfd.Filter = "DSA Sitemap (*.dsa)|*.dsa"
        Me.sfd.Title = "Save DSA Sitemap As..."
        '
        'ofd
        '
        Me.ofd.DefaultExt = "dsa"
        Me.ofd.Filter = "DSA Sitemap (*.dsa)|*.dsa"
        Me.ofd.Title = "Open DSA Sitemap..."
        '
        'ss
        '
        Me.ss.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssStatus, Me.tspBar})
        Me.ss.Location = New System.Drawing.Point(0, 496)
        Me.ss.Name = "ss"
        Me.ss.Size = New System.Drawing.Size(730, 22)
        Me.ss.TabIndex = 45
        Me.ss.Text = "StatusStrip1"
        '
        'tssStatus
        '
        Me.tssStatus.AutoSize = False
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(100, 17)
        Me.tssStatus.Text = "Ready"
        Me.tssStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tspBar
        '
        Me.tspBar.Name = "tspBar"
        Me.tspBar.Size = New System.Drawing.Size(200, 16)
        Me.tspBar.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(730, 518)
        Me.Controls.Add(Me.grpSitemap)
        Me.Controls.Add(Me.ss)
        Me.Controls.Add(Me.lnkConnect)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "Main"
        Me.Text = "Dynamic Sitemap Admin"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudRowLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSitemap.ResumeLayout(False)
        Me.grpSitemap.PerformLayout()
        Me.grpPage.ResumeLayout(False)
        Me.grpPage.PerformLayout()
        Me.ss.ResumeLayout(False)
        Me.ss.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lstPages As System.Windows.Forms.ListView
    Friend WithEvents Type As System.Windows.Forms.ColumnHeader
    Friend WithEvents Page As System.Windows.Forms.ColumnHeader
    Friend WithEvents Table As System.Windows.Forms.ColumnHeader
    Friend WithEvents Field As System.Windows.Forms.ColumnHeader
    Friend WithEvents Where As System.Windows.Forms.ColumnHeader
    Friend WithEvents Frequency As System.Windows.Forms.ColumnHeader
    Friend WithEvents Priority As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSite As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCS As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grpSitemap As System.Windows.Forms.GroupBox
    Friend WithEvents grpPage As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents lblFld As System.Windows.Forms.Label
    Friend WithEvents chkDyn As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPri As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbFreq As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtWhere As System.Windows.Forms.TextBox
    Friend WithEvents lblWhere As System.Windows.Forms.Label
    Friend WithEvents lblField As System.Windows.Forms.Label
    Friend WithEvents cmbField As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTable As System.Windows.Forms.ComboBox
    Friend WithEvents lblTable As System.Windows.Forms.Label
    Friend WithEvents txtPage As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdBuildCS As System.Windows.Forms.Button
    Friend WithEvents lnkConnect As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents GenerateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents NewSitemapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ss As System.Windows.Forms.StatusStrip
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tspBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents cmdGen As System.Windows.Forms.Button
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents RegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudRowLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
