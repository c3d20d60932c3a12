Imports System.IO
Imports Mono.Data.Sqlite
Imports Sitemap_Admin

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers

    ''' <summary>The main window as the program shows it, through its Load.</summary>
    Function ShowMain() As Main
        Dim form As New Main
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Runs action while each modal dialog that opens is handed, in turn, to the next answer;
    ''' a dialog with no answer left is cancelled. Returns the captions of the dialogs seen.
    ''' </summary>
    Function Answering(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of Form)
        Dim captions As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If dialog.Modal AndAlso Not seen.Contains(dialog) Then
                            seen.Add(dialog)
                            captions.Add(dialog.Text)
                            If captions.Count <= answers.Length Then
                                answers(captions.Count - 1)(dialog)
                            Else
                                dialog.DialogResult = DialogResult.Cancel
                            End If
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return captions
    End Function

    ''' <summary>An answer that clicks the dialog's button with this text.</summary>
    Function Click(ByVal text As String) As Action(Of Form)
        Return Sub(dialog) FindControls(dialog).OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Function

    ''' <summary>An answer to the Save As dialog that saves to file.</summary>
    Function SaveAs(ByVal file As String) As Action(Of Form)
        Return Sub(dialog)
                   FindControls(dialog).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   Click("Save")(dialog)
               End Sub
    End Function

    ''' <summary>Clicks a link label as a user does, through its LinkClicked event.</summary>
    Sub ClickLink(ByVal link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    Function FindControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(FindControls(c)))
    End Function

    Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "sitemap-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>A SQLite database in folder, made by the given statements; returns its connection string.</summary>
    Function MakeDatabase(ByVal folder As String, ByVal ParamArray statements() As String) As String
        Dim file As String = Path.Combine(folder, "site.db")
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            For Each sql As String In statements
                Using cmd As New SqliteCommand(sql, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file
    End Function

    ''' <summary>Fills in the site information as a user types it.</summary>
    Sub FillSite(ByVal form As Main, ByVal cs As String, ByVal output As String)
        form.txtCS.Text = cs
        form.txtSite.Text = "http://www.example.com/"
        form.txtOutput.Text = output
    End Sub

    ''' <summary>Adds a page through Add, the page boxes and OK; a dynamic page when table is given.</summary>
    Sub AddPage(ByVal form As Main, ByVal page As String, Optional ByVal table As String = "", Optional ByVal field As String = "", Optional ByVal where As String = "")
        form.cmdAdd.PerformClick()
        form.chkDyn.Checked = (table <> "")
        form.txtPage.Text = page
        form.cmbTable.Text = table
        form.cmbField.Text = field
        form.txtWhere.Text = where
        form.cmbFreq.Text = "daily"
        form.cmbPri.Text = "0.5"
        form.cmdOK.PerformClick()
    End Sub

    ''' <summary>The loc of each url in a gzipped sitemap file.</summary>
    Function ReadLocs(ByVal gzFile As String) As List(Of String)
        Dim doc As New Xml.XmlDocument
        Using gz As New Compression.GZipStream(File.OpenRead(gzFile), Compression.CompressionMode.Decompress)
            doc.Load(gz)
        End Using
        Return doc.GetElementsByTagName("loc").Cast(Of Xml.XmlNode).Select(Function(n) n.InnerText).ToList()
    End Function

End Module
