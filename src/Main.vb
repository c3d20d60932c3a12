Imports System.Data.OleDb
Imports System.Xml
Imports MSDASC
Imports ADODB
Imports System.ComponentModel

Partial Public Class Main

#Region "Win32 API Declarations to set SysHeader32 Properties"

    ''' <summary>
    ''' Passed to GetWindow to fetch the first child window of the given window; for the pages
    ''' ListView in details view, that child is its column header control.
    ''' </summary>
    Private Const GW_CHILD As Int32 = 5

    ''' <summary>
    ''' Win32 call that returns a related window handle; Main_Load uses it only with GW_CHILD on
    ''' lstPages to reach the header so it can be subclassed.
    ''' </summary>
    Private Declare Function GetWindow Lib "user32" (ByVal hwnd As IntPtr, _
    ByVal wCmd As Int32) As IntPtr

    ''' <summary>
    ''' Handle of the lstPages header, filled once in Main_Load and handed to ListViewHeader.
    ''' </summary>
    Private SysHdr32Handle As IntPtr
    ' ListView header handle
    Private Class ListViewHeader
        Inherits NativeWindow
        ''' <summary>
        ''' Kept from the constructor; the subclassing itself is done by AssignHandle, which makes
        ''' NativeWindow route the header's messages through WndProc below.
        ''' </summary>
        Private ptrHWnd As IntPtr
        ''' <summary>
        ''' Setting Msg to zero turns the message into WM_NULL, which the default procedure ignores.
        ''' The header therefore never changes the cursor and never reacts to a left click, so
        ''' columns can't be clicked or resized by dragging. Every other message passes through
        ''' unchanged.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            Select Case m.Msg
                Case &H20 ' WM_SETCURSOR
                    m.Msg = 0
                Case &H201 ' WM_LBUTTONDOWN
                    m.Msg = 0
            End Select
            ' The base call must still run for every message, including the neutralised ones, or
            ' the header would stop painting and handling everything else.
            MyBase.WndProc(m)
        End Sub
        Public Sub New(ByVal ControlHandle As IntPtr)
            ptrHWnd = ControlHandle
            ' Subclasses the existing native header window; no new window is created.
            MyBase.AssignHandle(ptrHWnd)
        End Sub
    End Class
    ''' <summary>
    ''' Held as a form field for the life of the form, so the subclassed header keeps its filtering
    ''' WndProc.
    ''' </summary>
    Private ListViewHeader1 As ListViewHeader ' ListView header control
#End Region

    Dim cn As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim dr As OleDbDataReader
    ''' <summary>
    ''' False while adding a new page, True while editing the selected one. cmdOK_Click reads it to
    ''' choose between updating and appending, and SetEnabled reads it to choose whether to select
    ''' the last row.
    ''' </summary>
    Dim EditMode As Boolean = False

    ''' <summary>
    ''' Path of the current definition file; an empty value makes Save ask for a name first.
    ''' </summary>
    Dim filename As String
    ''' <summary>
    ''' Set by FormChanged on any edit and cleared after a successful save or load; FormClosing
    ''' reads it to offer saving.
    ''' </summary>
    Dim changed As Boolean = False
    ''' <summary>
    ''' Running count of URLs written, compared against 1000 when bRegistered is False to stop
    ''' generation early.
    ''' </summary>
    Dim iTotalCount As Long = 0

    ''' <summary>
    ''' Fills the field dropdown with the columns of the chosen table. This needs an open connection
    ''' from ConnectDB; otherwise the schema call throws and the error is shown.
    ''' </summary>
    Private Sub cmbTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTable.SelectedIndexChanged
        Try
            'get the schema for the selected table
            Dim restrictions(3) As Object
            restrictions(0) = Nothing
            restrictions(1) = Nothing
            restrictions(2) = cmbTable.Text
            restrictions(3) = Nothing
            ' OLE DB column restrictions are ordered catalog, schema, table, column, so only slot
            ' 2 narrows the result, to the selected table's columns.
            Dim schemaTable As DataTable = cn.GetOleDbSchemaTable(Data.OleDb.OleDbSchemaGuid.Columns, restrictions)
            'fill dropdown with columns
            cmbField.Items.Clear()
            For Each dr As DataRow In schemaTable.Rows
                cmbField.Items.Add(dr("COLUMN_NAME"))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Clears the page editor. Setting chkDyn to True also fires chkDyn_CheckedChanged, so the
    ''' table, field and where controls become visible again.
    ''' </summary>
    Sub ResetBoxes()
        Try
            txtPage.Text = ""
            cmbTable.SelectedIndex = -1
            cmbField.SelectedIndex = -1
            cmbField.Text = ""
            txtWhere.Text = ""
            cmbFreq.SelectedIndex = -1
            cmbPri.SelectedIndex = -1
            chkDyn.Checked = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the form between editing one page, with the page group active, and browsing the
    ''' list, with list, add, edit, delete and generate active; no mix of both is possible.
    ''' </summary>
    Sub SetEnabled(ByVal edit As Boolean)
        Try
            grpPage.Enabled = edit
            lstPages.Enabled = Not (edit)
            cmdAdd.Enabled = Not (edit)
            cmdEdit.Enabled = Not (edit)
            cmdDel.Enabled = Not (edit)
            cmdOK.Enabled = edit
            cmdCancel.Enabled = edit
            cmdGen.Enabled = Not (edit)
            GenerateToolStripMenuItem.Enabled = Not (edit)
            If Not (edit) Then
                ' After an add, whether confirmed or cancelled, the last row is selected; after an
                ' edit, the current selection is kept. PageSelect then reloads the boxes from that
                ' selection, so a cancelled edit shows its stored values again.
                If EditMode = False AndAlso lstPages.Items.Count > 0 Then
                    lstPages.Items(lstPages.Items.Count - 1).Selected = True
                End If
                PageSelect()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' ResetBoxes runs before SetEnabled so the editor opens empty; EditMode is set afterwards,
    ''' while the list is disabled.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ResetBoxes()
            SetEnabled(True)
            EditMode = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a urlset root with the sitemap namespace. Errors are shown, not rethrown, so
    ''' GenerateFiles carries on with the writer in whatever state it is in.
    ''' </summary>
    Public Sub WriteStartDoc(ByVal tw As XmlTextWriter)
        Try
            tw.Formatting = Formatting.Indented
            tw.WriteStartDocument()
            tw.WriteStartElement("urlset")
            tw.WriteAttributeString("xmlns", "http://www.sitemaps.org/schemas/sitemap/0.9")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the urlset element and the document, then releases the file. It must pair with
    ''' WriteStartDoc on the same writer.
    ''' </summary>
    Public Sub WriteCloseDoc(ByVal tw As XmlTextWriter)
        Try
            tw.WriteEndElement()
            tw.WriteEndDocument()
            tw.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the editor into the list using a fixed column layout shared by PageSelect,
    ''' GenerateFiles, Save and LoadFile: 0 type D or S, 1 page, 2 table, 3 field, 4 where, 5
    ''' frequency, 6 priority.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            Dim litm As ListViewItem
            If EditMode Then
                ' Edit mode relies on the row selected when Edit was pressed; the list is disabled
                ' while editing, so that selection can't change.
                litm = lstPages.SelectedItems(0)
                If chkDyn.Checked = True Then litm.SubItems(0).Text = "D" Else litm.SubItems(0).Text = "S"
                litm.SubItems(1).Text = txtPage.Text
                If chkDyn.Checked = True Then
                    litm.SubItems(2).Text = cmbTable.Text
                    litm.SubItems(3).Text = cmbField.Text
                    litm.SubItems(4).Text = txtWhere.Text
                Else
                    ' Static pages keep blank table, field and where columns, so GenerateFiles and
                    ' the saved file never see leftover query values.
                    litm.SubItems(2).Text = ""
                    litm.SubItems(3).Text = ""
                    litm.SubItems(4).Text = ""
                End If
                litm.SubItems(5).Text = cmbFreq.Text
                litm.SubItems(6).Text = cmbPri.Text
            Else
                ' A new row gets its seven columns added in order; litm.Text itself is column 0.
                litm = New ListViewItem()
                If chkDyn.Checked = True Then litm.Text = "D" Else litm.Text = "S"
                litm.SubItems.Add(txtPage.Text)
                If chkDyn.Checked = True Then
                    litm.SubItems.Add(cmbTable.Text)
                    litm.SubItems.Add(cmbField.Text)
                    litm.SubItems.Add(txtWhere.Text)
                Else
                    litm.SubItems.Add("")
                    litm.SubItems.Add("")
                    litm.SubItems.Add("")
                End If
                litm.SubItems.Add(cmbFreq.Text)
                litm.SubItems.Add(cmbPri.Text)
                lstPages.Items.Add(litm)
            End If
            SetEnabled(False)
            FormChanged()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ' Executes the external program and waits for it to terminate
    Sub ShellandWait(ByVal ProcessPath As String)
        ' Blocks the calling thread until the started program exits. Any failure, including a
        ' missing file, is reported only with the path, not the exception text.
        Try
            Dim oProcess As New Process()
            oProcess.StartInfo.FileName = ProcessPath
            oProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            oProcess.Start()
            oProcess.WaitForExit()
            oProcess.Close()
        Catch
            MessageBox.Show("Could not start process " & ProcessPath, "Error")
        End Try
    End Sub

    Private Sub chkDyn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDyn.CheckedChanged
        Try
            ' query bable fields were dynamic
            lblFld.Visible = chkDyn.Checked
            lblField.Visible = chkDyn.Checked
            cmbField.Visible = chkDyn.Checked
            lblTable.Visible = chkDyn.Checked
            cmbTable.Visible = chkDyn.Checked
            lblWhere.Visible = chkDyn.Checked
            txtWhere.Visible = chkDyn.Checked
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Try
            If (lstPages.SelectedItems.Count > 0) Then
                ' Only the first selected row is removed.
                lstPages.Items.Remove(lstPages.SelectedItems(0))
            End If
            ResetBoxes()
            FormChanged()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            Application.Exit()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub lnkConnect_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkConnect.LinkClicked
        ConnectDB()
    End Sub

    Sub ConnectDB()
        Try
            ' Reopening with the text box contents lets the same method serve both the first
            ' connection and a changed connection string.
            If cn.State <> ConnectionState.Closed Then cn.Close()
            cn.ConnectionString = txtCS.Text
            cn.Open()
            ' GenerateFiles runs its queries through cmd, so it only works after this line has run
            ' at least once.
            cmd.Connection = cn
            'get table list
            Dim restrictions(3) As Object
            restrictions(0) = Nothing
            restrictions(1) = Nothing
            restrictions(2) = Nothing
            ' OLE DB table restrictions are catalog, schema, table name, type; "TABLE" leaves out
            ' views and system tables.
            restrictions(3) = "TABLE" 'user tables only

            Dim schemaTable As DataTable
            schemaTable = cn.GetOleDbSchemaTable(Data.OleDb.OleDbSchemaGuid.Tables, restrictions)
            cmbTable.Items.Clear()
            For Each dr As DataRow In schemaTable.Rows
                cmbTable.Items.Add(dr("TABLE_NAME").ToString())
            Next
            ' The sitemap section is shown only when connecting and listing tables succeeded; any
            ' exception skips this line.
            grpSitemap.Visible = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub TxtChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSite.TextChanged, txtCS.TextChanged, txtOutput.TextChanged
        ' Connecting is allowed only when the site address, connection string and output folder
        ' are all non-empty.
        lnkConnect.Enabled = txtSite.Text <> "" And txtCS.Text <> "" And txtOutput.Text <> ""
        FormChanged()
    End Sub

    Private Sub GenerateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateToolStripMenuItem.Click
        GenerateFiles()
    End Sub

    ''' <summary>
    ''' Writes the urlset files into the output folder, one url per static page and one per query
    ''' row for dynamic pages. It starts a new numbered file each time nudRowLimit URLs are reached,
    ''' then gzips every file and writes sitemap_index.xml pointing at the .gz copies.
    ''' </summary>
    Public Sub GenerateFiles()
        Dim rowCount As Integer = 0

        Dim thisFile As Integer = 1

        Dim pageUrl As String
        Dim fieldName As String
        Dim tableName As String
        Dim whereClause As String
        Dim freq As String
        Dim pri As String
        Dim pageType As String

        Dim gen_file As String = txtOutput.Text
        Dim tw As XmlTextWriter = Nothing

        Try
            ' Files from the previous run are removed first, so stale numbered files can't outlive
            ' a run that produces fewer of them.
            If Not System.IO.Directory.Exists(gen_file) Then System.IO.Directory.CreateDirectory(gen_file)
            Dim sf As String
            ' Delete existing gzip files
            For Each sf In System.IO.Directory.GetFiles(gen_file, "sitemap*.xml.gz")
                System.IO.File.Delete(sf)
            Next
            ' Delete existing sitemap XML files
            For Each sf In System.IO.Directory.GetFiles(gen_file, "sitemap*.xml")
                System.IO.File.Delete(sf)
            Next
            ' Delete sitemap index
            For Each sf In System.IO.Directory.GetFiles(gen_file, "sitemap_index.xml")
                System.IO.File.Delete(sf)
            Next

            'write the start of the document
            tw = New XmlTextWriter(System.IO.Path.Combine(gen_file, "sitemap" & thisFile & ".xml"), Nothing)

            WriteStartDoc(tw)

            tspBar.Value = 0
            tspBar.Visible = True
            tssStatus.Text = "Generating..."
            ' Lets the status text and progress bar repaint before the long loop blocks the UI
            ' thread.
            Application.DoEvents()
            For i As Integer = 0 To lstPages.Items.Count - 1
                pageType = lstPages.Items(i).SubItems(0).Text
                pageUrl = lstPages.Items(i).SubItems(1).Text
                tableName = lstPages.Items(i).SubItems(2).Text
                fieldName = lstPages.Items(i).SubItems(3).Text
                whereClause = lstPages.Items(i).SubItems(4).Text
                freq = lstPages.Items(i).SubItems(5).Text
                pri = lstPages.Items(i).SubItems(6).Text
                If pageType = "D" Then
                    ' Built as SELECT field FROM table [WHERE clause] ORDER BY field; the where
                    ' text is inserted as typed, without the WHERE keyword.
                    Dim sSQL As String = "SELECT " & fieldName & " FROM " & tableName
                    If whereClause <> "" Then
                        sSQL = sSQL & " WHERE " & whereClause
                    End If
                    sSQL = sSQL & " ORDER BY " & fieldName

                    'execute cmd
                    cmd.CommandText = sSQL
                    dr = cmd.ExecuteReader()
                    While (dr.Read)
                        'write the data
                        tw.WriteStartElement("url")

                        tw.WriteStartElement("loc")
                        ' Each row's first column replaces @FLD in the page pattern, and the site
                        ' address is prepended. For example, pattern item.aspx?id=@FLD and value
                        ' 42 give the site text followed by item.aspx?id=42.
                        tw.WriteString(txtSite.Text & pageUrl.Replace("@FLD", dr.GetValue(0)))
                        tw.WriteEndElement()

                        tw.WriteStartElement("changefreq")
                        tw.WriteString(freq)
                        tw.WriteEndElement()

                        tw.WriteStartElement("priority")
                        tw.WriteString(pri)
                        tw.WriteEndElement()

                        tw.WriteEndElement()
                        rowCount += 1
                        iTotalCount += 1
                        ' Exit For leaves the whole page loop, not just this reader loop, so the
                        ' reader is closed here first. Control then goes to WriteCloseDoc below.
                        If bRegistered = False And iTotalCount >= 1000 Then
                            dr.Close()
                            Exit For
                        End If
                        ' Rollover: with a limit of 3 and 7 URLs, sitemap1 and sitemap2 get 3 each
                        ' and sitemap3 gets 1, leaving thisFile at 3.
                        If rowCount = nudRowLimit.Value Then
                            WriteCloseDoc(tw)
                            thisFile += 1
                            rowCount = 0
                            tw = New XmlTextWriter(System.IO.Path.Combine(gen_file, "sitemap" & thisFile & ".xml"), Nothing)
                            WriteStartDoc(tw)
                        End If
                    End While
                    dr.Close()
                Else
                    'write the data
                    tw.WriteStartElement("url")

                    tw.WriteStartElement("loc")
                    tw.WriteString(txtSite.Text & pageUrl)
                    tw.WriteEndElement()

                    tw.WriteStartElement("changefreq")
                    tw.WriteString(freq)
                    tw.WriteEndElement()

                    tw.WriteStartElement("priority")
                    tw.WriteString(pri)
                    tw.WriteEndElement()

                    tw.WriteEndElement()
                    rowCount += 1
                    iTotalCount += 1
                    If bRegistered = False And iTotalCount >= 1000 Then
                        Exit For
                    End If
                    If rowCount = nudRowLimit.Value Then
                        WriteCloseDoc(tw)
                        thisFile += 1
                        rowCount = 0
                        tw = New XmlTextWriter(System.IO.Path.Combine(gen_file, "sitemap" & thisFile & ".xml"), Nothing)
                        WriteStartDoc(tw)
                    End If
                End If
                ' Uses floating division, then stores the result as an Integer. With 4 pages the
                ' bar shows 0, 25, 50 and 75; the loop never sets 100.
                tspBar.Value = (i / lstPages.Items.Count) * 100
            Next

            ' Closes whichever file was open when the loop ended, whether the loop finished or hit
            ' the cap.
            WriteCloseDoc(tw)

            Dim iw As XmlTextWriter = New XmlTextWriter(System.IO.Path.Combine(gen_file, "sitemap_index.xml"), Nothing)
            iw.Formatting = Formatting.Indented
            iw.WriteStartDocument()
            iw.WriteStartElement("sitemapindex")
            iw.WriteAttributeString("xmlns", "http://www.sitemaps.org/schemas/sitemap/0.9")

            tssStatus.Text = "Compressing..."
            tspBar.Value = 0
            Application.DoEvents()
            ' One index entry per file from 1 to thisFile, matching every file written above.
            For i As Integer = 1 To thisFile
                'compress the xml file
                iw.WriteStartElement("sitemap")
                iw.WriteStartElement("loc")
                ' Runs gzip from the program folder, hidden, and waits for it to finish before
                ' moving on. gzip normally replaces sitemapN.xml with sitemapN.xml.gz, which is
                ' the name the index lists.
                Shell(System.IO.Path.Combine(Application.StartupPath, "gzip.exe") & " """ & System.IO.Path.Combine(gen_file, "sitemap" & i & ".xml") & """", AppWinStyle.Hide, True)
                iw.WriteString(txtSite.Text & "sitemap" & i & ".xml.gz")
                iw.WriteEndElement()
                iw.WriteStartElement("lastmod")
                ' Today's date as year-month-day, with month and day padded to two digits, for
                ' example month 3 becomes 03.
                iw.WriteString(Now.Year.ToString & "-" & Now.Month.ToString.PadLeft(2, "0") & "-" & Now.Day.ToString.PadLeft(2, "0"))
                iw.WriteEndElement()
                iw.WriteEndElement()
                tspBar.Value = (i / thisFile) * 100
            Next
            tspBar.Visible = False
            tssStatus.Text = "Done."

            iw.WriteEndElement()
            iw.WriteEndDocument()
            iw.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Also runs after an exception part-way through, so a reader or urlset writer left
            ' open is released.
            If dr IsNot Nothing Then dr.Close()
            If tw IsNot Nothing Then tw.Close()
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        SetEnabled(False)
    End Sub

    Private Sub lstPages_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPages.DoubleClick
        cmdEdit_Click(sender, e)
    End Sub

    Private Sub lstPages_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPages.SelectedIndexChanged
        PageSelect()
    End Sub

    ''' <summary>
    ''' Keeps edit and delete enabled only while a row is selected and mirrors that row's columns
    ''' into the editor; with nothing selected, the editor is cleared.
    ''' </summary>
    Sub PageSelect()
        Try
            cmdEdit.Enabled = (lstPages.SelectedIndices.Count > 0)
            cmdDel.Enabled = (lstPages.SelectedIndices.Count > 0)
            If (lstPages.SelectedIndices.Count > 0) Then
                ' Setting chkDyn here also fires its handler, so the query controls show or hide
                ' to match the row's type.
                chkDyn.Checked = (lstPages.SelectedItems(0).SubItems(0).Text = "D")
                txtPage.Text = lstPages.SelectedItems(0).SubItems(1).Text
                cmbTable.Text = lstPages.SelectedItems(0).SubItems(2).Text
                cmbField.Text = lstPages.SelectedItems(0).SubItems(3).Text
                txtWhere.Text = lstPages.SelectedItems(0).SubItems(4).Text
                cmbFreq.Text = lstPages.SelectedItems(0).SubItems(5).Text
                cmbPri.Text = lstPages.SelectedItems(0).SubItems(6).Text
            Else
                ResetBoxes()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike Add, the boxes keep the values PageSelect already loaded from the selected row.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        SetEnabled(True)
        EditMode = True
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Try
            ' A cancelled save dialog leaves filename empty and returns without writing; SaveAs
            ' and FormClosing both depend on that.
            If filename = "" Then
                If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    filename = sfd.FileName
                Else
                    Exit Sub
                End If
            End If
            Dim xw As XmlTextWriter = New XmlTextWriter(filename, Nothing)
            xw.Formatting = Formatting.Indented
            xw.WriteStartDocument()
            xw.WriteStartElement("Sitemap")
            xw.WriteAttributeString("Version", "1.1")
            ' The connection string is stored only after passing through SysEncrypt; LoadFile
            ' reads it back through SysDecrypt.
            xw.WriteAttributeString("ConnectionString", SysEncrypt(txtCS.Text))
            xw.WriteAttributeString("SiteAddress", txtSite.Text)
            xw.WriteAttributeString("RowLimit", nudRowLimit.Value.ToString)
            xw.WriteAttributeString("OutputFolder", txtOutput.Text)
            xw.WriteStartElement("SitemapPages")
            ' Attribute order matters: LoadFile rebuilds each row by appending attributes in
            ' document order, so Page through Priority must stay in column order 1 to 6.
            For Each litm As ListViewItem In lstPages.Items
                xw.WriteStartElement("SitemapPage")
                xw.WriteAttributeString("Type", litm.SubItems(0).Text)
                xw.WriteAttributeString("Page", litm.SubItems(1).Text)
                xw.WriteAttributeString("Table", litm.SubItems(2).Text)
                xw.WriteAttributeString("Field", litm.SubItems(3).Text)
                xw.WriteAttributeString("Where", litm.SubItems(4).Text)
                xw.WriteAttributeString("Frequency", litm.SubItems(5).Text)
                xw.WriteAttributeString("Priority", litm.SubItems(6).Text)
                xw.WriteEndElement()
            Next
            ' The two end calls close SitemapPages and then the Sitemap root.
            xw.WriteEndElement()
            xw.WriteEndElement()
            xw.WriteEndDocument()
            xw.Close()
            ' Reset only after the file is fully written, so a failed save still counts as
            ' unsaved.
            changed = False
            Me.Text = "Dynamic Sitemap Admin - [" & System.IO.Path.GetFileNameWithoutExtension(filename) & "]"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LoadFile(ofd.FileName)
        End If
    End Sub

    Sub LoadFile(ByVal fn As String)
        Try
            Dim xw As New XmlDocument
            ' With no resolver, loading the file never fetches external DTDs or entities.
            xw.XmlResolver = Nothing
            xw.Load(fn)
            Dim xe As XmlNode = xw.SelectSingleNode("Sitemap")
            txtCS.Text = SysDecrypt(xe.Attributes("ConnectionString").Value)
            txtSite.Text = xe.Attributes("SiteAddress").Value
            ' The saved text is converted implicitly to the numeric control's decimal value; a
            ' value out of the control's range throws and is shown.
            nudRowLimit.Value = xe.Attributes("RowLimit").Value
            txtOutput.Text = xe.Attributes("OutputFolder").Value
            lstPages.Items.Clear()
            For Each xe In xe.SelectSingleNode("SitemapPages").ChildNodes
                Dim litm As New ListViewItem
                ' Type fills column 0 through litm.Text, and every other attribute is appended in
                ' the order it appears, for example Page, Table, Field, Where, Frequency,
                ' Priority.
                For Each xa As XmlAttribute In xe.Attributes
                    If xa.Name = "Type" Then
                        litm.Text = xa.Value
                    Else
                        litm.SubItems.Add(xa.Value)
                    End If
                Next
                lstPages.Items.Add(litm)
            Next
            ' Setting the text boxes above fired TxtChanged and FormChanged, so the flag and the
            ' title star are cleared only after all fields are filled.
            changed = False
            Me.Text = "Dynamic Sitemap Admin - [" & System.IO.Path.GetFileNameWithoutExtension(fn) & "]"
            filename = fn
            ' Connects automatically when all three required boxes are filled, so a /g run can
            ' query straight away.
            If lnkConnect.Enabled Then ConnectDB()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If changed Then
                Select Case MessageBox.Show("The current sitemap definition has not been saved." & vbNewLine & vbNewLine & "Would you like to save it now?", "Unsaved Changes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Case Windows.Forms.DialogResult.Yes
                        SaveToolStripMenuItem_Click(sender, e)
                        ' If the user cancelled the save dialog, changed is still True and closing
                        ' is aborted. Choosing No closes without saving.
                        e.Cancel = changed
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Registration state is restored only when both stored values are present and CheckRC
            ' accepts them. Otherwise bRegistered keeps its prior value, which subjects generation
            ' to the 1000-URL cap.
            If Not (My.Settings.EmailAddress = "") And Not (My.Settings.RegistrationCode = "") Then
                If CheckRC(My.Settings.EmailAddress, My.Settings.RegistrationCode) Then
                    bRegistered = True
                    EmailAddress = My.Settings.EmailAddress
                    RegistrationCode = My.Settings.RegistrationCode
                End If
            End If


            If Environment.CommandLine.Contains(" /o ") Then
                Me.Show()
                Dim idx As Integer = Environment.CommandLine.IndexOf(" /o ")
                ' Everything after the switch is taken as the path, with quotes removed. For
                ' example, a command line ending in /o "my map.xml" loads my map.xml.
                LoadFile(Environment.CommandLine.Substring(idx + 4).Replace("""", ""))
            ElseIf Environment.CommandLine.Contains(" /g ") Then
                Me.Show()
                Dim idx As Integer = Environment.CommandLine.IndexOf(" /g ")
                LoadFile(Environment.CommandLine.Substring(idx + 4).Replace("""", ""))
                ' /g loads, generates and exits with no user action; the connection comes from
                ' LoadFile's ConnectDB call.
                GenerateFiles()
                Me.Close()
                Application.Exit()
            Else
                Me.Text = "Dynamic Sitemap Admin - [New]"
            End If

            ' Runs on every start, so header clicks are blocked in all modes.
            SysHdr32Handle = GetWindow(lstPages.Handle, GW_CHILD)
            ListViewHeader1 = New ListViewHeader(SysHdr32Handle)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdBuildCS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuildCS.Click
' If the data link dialog fails on the current connection string, the text is cleared and the
' dialog tried once more with an empty string. A second failure with empty text falls through to
' the message, so the retry can't loop.
Retry:
        Try
            Dim DataLinks As New DataLinksClass
            Dim connection As New ConnectionClass
            connection.ConnectionString = txtCS.Text
            ' PromptEdit returns True only when the user confirms; on cancel the text box keeps
            ' its value.
            If DataLinks.PromptEdit(connection) Then
                txtCS.Text = connection.ConnectionString
            End If
        Catch ex As Exception
            If txtCS.Text <> "" Then
                txtCS.Text = ""
                GoTo Retry
            End If
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub NewSitemapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSitemapToolStripMenuItem.Click
        Try
            filename = ""
            ResetBoxes()
            cmbTable.Items.Clear()
            lstPages.Items.Clear()
            grpSitemap.Visible = False
            txtCS.Text = ""
            txtSite.Text = ""
            ' Cleared after the text boxes are emptied, since those changes fire FormChanged.
            changed = False
            Me.Text = "Dynamic Sitemap Admin - [New]"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        ' The old name is kept so that, if the save dialog is cancelled, filename is restored and
        ' the definition stays tied to its previous file.
        Dim fs As String = filename
        Try
            filename = ""
            SaveToolStripMenuItem_Click(sender, e)
            If filename = "" Then filename = fs
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the definition unsaved and adds a single trailing star to the title; repeated calls
    ''' never add a second star.
    ''' </summary>
    Sub FormChanged()
        Try
            changed = True
            If Not Me.Text.Substring(Me.Text.Length - 1, 1) = "*" Then
                Me.Text = Me.Text & "*"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        GenerateFiles()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim ab As AboutBox = New AboutBox
        ab.ShowDialog()
        ab = Nothing
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Try
            If txtOutput.Text <> "" Then
                fbd.SelectedPath = txtOutput.Text
            End If
            If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtOutput.Text = fbd.SelectedPath
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub RegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterToolStripMenuItem.Click
        ' The registration dialog opens only while unregistered; otherwise a thank-you message is
        ' shown.
        If bRegistered = False Then
            Dim reg As New Register
            reg.ShowDialog()
        Else
            MessageBox.Show("Dynamic Sitemap Admin is already registered. Thanks!", "Thanks for Registering", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub nudRowLimit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudRowLimit.Validating
        ' Only warns; the event is not cancelled, so values above 50000 are still accepted.
        If nudRowLimit.Value > 50000 Then
            MessageBox.Show("According to current specifications for sitemap files, no file should contain more than 50,000 URLs. A file outside of specifications may not pass validation.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Class
