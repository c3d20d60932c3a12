Imports Sitemap_Admin

''' <summary>The main window: its start, site information, the page list and File > New.</summary>
Public Class MainFormTests

    ''' <summary>
    ''' Name is there so that Edit can later switch the dynamic page's field from Id to Name.
    ''' </summary>
    Private Const Products As String = "CREATE TABLE Products (Id INTEGER, Name TEXT)"

    <Fact>
    Public Sub StartsAsNewWithNoErrorBox()
        Dim form As Main = Nothing
        ' The form is created inside the action, so any dialog raised during Load is caught and
        ' counted.
        Dim dialogs = Answering(Sub() form = ShowMain())
        Using form
            Assert.Empty(dialogs)
            ' A fresh window is titled [New] with no unsaved-changes asterisk.
            Assert.EndsWith("- [New]", form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SiteInformationEnablesConnectOnceAllThreeAreFilled()
        Using form As Main = ShowMain()
            ' Only whether the three boxes are filled matters for the link, not whether the
            ' connection string works.
            form.txtCS.Text = "Data Source=site.db"
            form.txtSite.Text = "http://www.example.com/"
            Assert.False(form.lnkConnect.Enabled)
            form.txtOutput.Text = NewFolder()
            Assert.True(form.lnkConnect.Enabled)
            ' Any edit marks the definition unsaved with a trailing asterisk.
            Assert.EndsWith("[New]*", form.Text)
            ' Emptying any one of the three boxes disables Connect again.
            form.txtSite.Text = ""
            Assert.False(form.lnkConnect.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PagesAreAddedSelectedEditedAndDeleted()
        Dim folder As String = NewFolder()
        Using form As Main = ShowMain()
            FillSite(form, MakeDatabase(folder, Products), folder)
            form.ConnectDB()
            AddPage(form, "index.html")
            AddPage(form, "product.aspx?id=@FLD", "Products", "Id", "Id > 1")
            Assert.Equal(2, form.lstPages.Items.Count)
            ' The columns are type (S or D), page, table, field, where, frequency and priority; a
            ' static page leaves the three query cells empty.
            Assert.Equal({"S", "index.html", "", "", "", "daily", "0.5"}, Cells(form, 0))
            Assert.Equal({"D", "product.aspx?id=@FLD", "Products", "Id", "Id > 1", "daily", "0.5"}, Cells(form, 1))

            ' Selecting a page shows its values; the Dynamic box shows or hides the query fields.
            form.lstPages.Items(0).Selected = True
            Assert.Equal("index.html", form.txtPage.Text)
            Assert.False(form.chkDyn.Checked)
            Assert.False(form.cmbTable.Visible)
            ' Selecting the dynamic row shows the query fields again with their values.
            form.lstPages.Items(1).Selected = True
            Assert.Equal("Products", form.cmbTable.Text)
            Assert.True(form.cmbTable.Visible)

            ' Edit, then OK, changes the selected page; Edit, then Cancel, leaves it.
            form.cmdEdit.PerformClick()
            ' During Edit the page group is enabled and the list is locked, so the selection
            ' cannot change in the middle of an edit.
            Assert.True(form.grpPage.Enabled)
            Assert.False(form.lstPages.Enabled)
            form.txtPage.Text = "item.aspx?id=@FLD"
            form.cmbField.Text = "Name"
            form.cmdOK.PerformClick()
            ' Only the page and the field changed; the table and the where clause are kept.
            Assert.Equal({"D", "item.aspx?id=@FLD", "Products", "Name", "Id > 1", "daily", "0.5"}, Cells(form, 1))
            form.cmdEdit.PerformClick()
            form.txtPage.Text = "changed.html"
            form.cmdCancel.PerformClick()
            ' Cancel restores the row as it was and disables the page group again.
            Assert.Equal("item.aspx?id=@FLD", Cells(form, 1)(1))
            Assert.False(form.grpPage.Enabled)

            ' A dynamic page made static by Edit loses its query.
            form.cmdEdit.PerformClick()
            ' Unchecking Dynamic during Edit clears the table, field and where cells when OK is
            ' pressed.
            form.chkDyn.Checked = False
            form.cmdOK.PerformClick()
            Assert.Equal({"S", "item.aspx?id=@FLD", "", "", "", "daily", "0.5"}, Cells(form, 1))

            form.lstPages.Items(0).Selected = True
            form.cmdDel.PerformClick()
            ' After row 0 is deleted, the remaining page moves up to index 0.
            Assert.Equal("item.aspx?id=@FLD", Cells(form, 0)(1))
            Assert.Equal(1, form.lstPages.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub NewSitemapClearsTheDefinition()
        Dim folder As String = NewFolder()
        Using form As Main = ShowMain()
            FillSite(form, MakeDatabase(folder, Products), folder)
            form.ConnectDB()
            AddPage(form, "index.html")
            ' New also empties the table list and hides the sitemap group, not just the text boxes
            ' and pages.
            form.NewSitemapToolStripMenuItem.PerformClick()
            Assert.Equal("", form.txtCS.Text)
            Assert.Equal("", form.txtSite.Text)
            Assert.Empty(form.lstPages.Items)
            Assert.Empty(form.cmbTable.Items)
            Assert.False(form.grpSitemap.Visible)
            Assert.EndsWith("- [New]", form.Text)
            ' Nothing is left unsaved: closing asks nothing.
            Assert.Empty(Answering(AddressOf form.Close))
        End Using
    End Sub

    <Fact>
    Public Sub RowLimitOver50000WarnsWhenLeft()
        Using form As Main = ShowMain()
            ' The row limit is checked when focus leaves the box: 50000 passes silently, while
            ' 50001 raises a box captioned Warning.
            form.nudRowLimit.Focus()
            form.nudRowLimit.Value = 50000
            Assert.Empty(Answering(AddressOf form.txtSite.Focus))
            form.nudRowLimit.Focus()
            form.nudRowLimit.Value = 50001
            Assert.Equal({"Warning"}, Answering(AddressOf form.txtSite.Focus))
        End Using
    End Sub

    <Fact>
    Public Sub ExitAndClosingWithUnsavedChangesAskToSave()
        Dim file As String = IO.Path.Combine(NewFolder(), "site.dsa")
        Using form As Main = ShowMain()
            form.txtSite.Text = "http://www.example.com/"
            ' Cancel at Unsaved Changes aborts Exit, so the window stays open.
            Assert.Equal({"Unsaved Changes"}, Answering(AddressOf form.ExitToolStripMenuItem.PerformClick, Click("Cancel")))
            Assert.True(form.Visible)

            ' Closing asks too; Yes saves, through the save dialog, and cancelling that keeps the window.
            Answering(AddressOf form.Close, Click("Yes"))
            ' Yes opens the Save As dialog, which Answering cancels because no answer is left, so
            ' closing is abandoned.
            Assert.True(form.Visible)
            ' With a second answer, Save As writes the file and the close goes ahead.
            Answering(AddressOf form.Close, Click("Yes"), SaveAs(file))
            Assert.False(form.Visible)
            ' The site address is stored as readable text in the definition file.
            Assert.Contains("http://www.example.com/", IO.File.ReadAllText(file))
        End Using

        ' A definition that has a file is saved to it with no dialog.
        Using form As Main = ShowMain()
            ' A loaded definition already has its file, so Yes saves straight to it and the only
            ' dialog is Unsaved Changes.
            form.LoadFile(file)
            form.txtSite.Text = "http://www.example.org/"
            Assert.Equal({"Unsaved Changes"}, Answering(AddressOf form.Close, Click("Yes")))
            Assert.Contains("http://www.example.org/", IO.File.ReadAllText(file))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseFillsTheOutputFolder()
        Using form As Main = ShowMain()
            Dim choose As Action(Of Form) =
                Sub(dialog)
                    ' Picks the first folder in the tree; whichever folder it is, the chosen path
                    ' must be absolute.
                    Dim tree As TreeView = FindControls(dialog).OfType(Of TreeView).First()
                    tree.SelectedNode = tree.Nodes(0)
                    Click("OK")(dialog)
                End Sub
            Answering(AddressOf form.cmdBrowse.PerformClick, choose)
            Assert.True(IO.Path.IsPathRooted(form.txtOutput.Text))
        End Using
    End Sub

    Private Function Cells(ByVal form As Main, ByVal index As Integer) As String()
        ' Includes the first subitem, which is the item's own text holding the S or D type.
        Return form.lstPages.Items(index).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()
    End Function

End Class
