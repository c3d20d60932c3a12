Imports System.IO
Imports Sitemap_Admin

''' <summary>Connecting to the website's database (SQLite here) and generating the sitemap files.</summary>
Public Class GenerateTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own folder and database.
    ''' </summary>
    Private ReadOnly folder As String = NewFolder()
    ''' <summary>
    ''' Products holds ids 3, 1, 2 and 5, and id 2 is inactive. The view checks that views are left
    ''' out of the table list, which holds only Pages and Products.
    ''' </summary>
    Private ReadOnly cs As String = MakeDatabase(folder,
        "CREATE TABLE Products (Id INTEGER, Name TEXT, Active INTEGER)",
        "INSERT INTO Products VALUES (3, 'c', 1), (1, 'a', 1), (2, 'b', 0), (5, 'e', 1)",
        "CREATE TABLE Pages (Slug TEXT)",
        "CREATE VIEW ActiveProducts AS SELECT Id FROM Products WHERE Active = 1")

    <Fact>
    Public Sub ConnectListsTheTablesOnceAndShowsTheSitemapGroup()
        Using form As Main = ShowMain()
            FillSite(form, cs, folder)
            Assert.False(form.grpSitemap.Visible)
            ' The sitemap group stays hidden until the Connect link is clicked as a user would.
            ClickLink(form.lnkConnect)
            Assert.True(form.grpSitemap.Visible)
            ' Connecting a second time must not add the tables again.
            form.ConnectDB()
            Assert.Equal({"Pages", "Products"}, form.cmbTable.Items.Cast(Of String).OrderBy(Function(t) t))
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingATableListsItsFields()
        Using form As Main = ShowMain()
            FillSite(form, cs, folder)
            form.ConnectDB()
            form.cmbTable.Text = "Products"
            ' Fields are listed in the table's column order.
            Assert.Equal({"Id", "Name", "Active"}, form.cmbField.Items.Cast(Of Object).Select(Function(f) f.ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub GenerateWritesOneUrlPerRowSplitAtTheRowLimit()
        Using form As Main = ShowMain()
            FillSite(form, cs, folder)
            form.ConnectDB()
            AddPage(form, "index.html")
            ' With Active = 1, @FLD takes ids 1, 3 and 5, written in ascending order even though
            ' they were inserted as 3, 1, 5.
            AddPage(form, "product.aspx?id=@FLD", "Products", "Id", "Active = 1")
            ' With a limit of 3, index.html plus ids 1 and 3 fill sitemap1, so id 5 starts
            ' sitemap2.
            form.nudRowLimit.Value = 3
            ' A successful run opens no dialog.
            Assert.Empty(Answering(AddressOf form.cmdGen.PerformClick))

            Assert.Equal({"http://www.example.com/index.html", "http://www.example.com/product.aspx?id=1", "http://www.example.com/product.aspx?id=3"}, ReadLocs(Path.Combine(folder, "sitemap1.xml.gz")))
            Assert.Equal({"http://www.example.com/product.aspx?id=5"}, ReadLocs(Path.Combine(folder, "sitemap2.xml.gz")))
            ' Only the gzipped files remain; the uncompressed sitemap1.xml is removed.
            Assert.False(File.Exists(Path.Combine(folder, "sitemap1.xml")))
            Dim index As New Xml.XmlDocument
            index.Load(Path.Combine(folder, "sitemap_index.xml"))
            ' The index lists each gzipped file as a URL under the site address.
            Assert.Equal({"http://www.example.com/sitemap1.xml.gz", "http://www.example.com/sitemap2.xml.gz"}, index.GetElementsByTagName("loc").Cast(Of Xml.XmlNode).Select(Function(n) n.InnerText))
        End Using
    End Sub

    <Fact>
    Public Sub GenerationStoppedByANullValueLetsGoOfTheFileAndTheDatabase()
        Using form As Main = ShowMain()
            ' The NULL Code in the second row stops generation at that row.
            FillSite(form, MakeDatabase(folder, "CREATE TABLE Items (Code TEXT)", "INSERT INTO Items VALUES ('a'), (NULL)"), folder)
            form.ConnectDB()
            AddPage(form, "item/@FLD", "Items", "Code")
            ' The failure is reported in one box captioned Error.
            Assert.Equal({"Error"}, Answering(AddressOf form.cmdGen.PerformClick))
            ' The partial file is left uncompressed and can be read while the form is still open.
            Assert.Contains("<urlset", File.ReadAllText(Path.Combine(folder, "sitemap1.xml")))
            ' Writing to the same database file is expected to succeed here, while the form is
            ' still open.
            MakeDatabase(folder, "UPDATE Items SET Code = 'b' WHERE Code IS NULL")
        End Using
    End Sub

    <Fact>
    Public Sub UnregisteredGenerationStopsAt1000Urls()
        Using form As Main = ShowMain()
            ' The recursive query inserts the numbers 1 to 1005.
            FillSite(form, MakeDatabase(folder, "CREATE TABLE Numbers (N INTEGER)",
                "WITH RECURSIVE c(n) AS (SELECT 1 UNION ALL SELECT n + 1 FROM c WHERE n < 1005) INSERT INTO Numbers SELECT n FROM c"), folder)
            form.ConnectDB()
            AddPage(form, "n/@FLD", "Numbers", "N")
            AddPage(form, "last.html")
            ' The Generate menu item generates just as the button does, and the cut-off at the
            ' limit raises no dialog.
            Assert.Empty(Answering(AddressOf form.GenerateToolStripMenuItem.PerformClick))
            Dim locs As List(Of String) = ReadLocs(Path.Combine(folder, "sitemap1.xml.gz"))
            Assert.Equal(1000, locs.Count)
            Assert.Equal("http://www.example.com/n/1000", locs.Last())
        End Using
    End Sub

    <Fact>
    Public Sub CommandLineGenerateOpensGeneratesAndExits()
        Dim definition As String = Path.Combine(folder, "site.dsa")
        Using form As Main = ShowMain()
            FillSite(form, cs, folder)
            form.ConnectDB()
            AddPage(form, "product.aspx?id=@FLD", "Products", "Id", "Active = 1")
            Answering(AddressOf form.SaveAsToolStripMenuItem.PerformClick, SaveAs(definition))
        End Using
        ' Runs the built program under mono with /g and the saved definition, as a user would from
        ' the command line.
        Using program As Process = Process.Start("mono", """" & GetType(Main).Assembly.Location & """ /g """ & definition & """")
            ' The program is killed after 60 seconds so that a program that never exits fails the
            ' test instead of blocking it.
            Dim exited As Boolean = program.WaitForExit(60000)
            If Not exited Then program.Kill()
            Assert.True(exited)
        End Using
        ' Three URLs, one for each of the active products 1, 3 and 5.
        Assert.Equal(3, ReadLocs(Path.Combine(folder, "sitemap1.xml.gz")).Count)
        Assert.True(File.Exists(Path.Combine(folder, "sitemap_index.xml")))
    End Sub

End Class
