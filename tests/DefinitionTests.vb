Imports System.IO
Imports Sitemap_Admin

''' <summary>The definition file, whose connection string is stored encrypted, and registration.</summary>
Public Class DefinitionTests

    <Fact>
    Public Sub SavedDefinitionHoldsTheConnectionStringEncryptedAndOpensAgain()
        Dim folder As String = NewFolder()
        Dim cs As String = MakeDatabase(folder, "CREATE TABLE Products (Id INTEGER)")
        Dim file As String = Path.Combine(folder, "shop.dsa")
        Using form As Main = ShowMain()
            FillSite(form, cs, folder)
            form.ConnectDB()
            AddPage(form, "index.html")
            ' The Save As dialog is answered with the file path. The caption then names the
            ' definition as the file name without its extension.
            Answering(AddressOf form.SaveAsToolStripMenuItem.PerformClick, SaveAs(file))
            Assert.EndsWith("- [shop]", form.Text)
        End Using

        ' Opened again, it connects at once; File > Save then writes to the same file with no dialog.
        Using form As Main = ShowMain()
            ' Loading the file decrypts the connection string and connects straight away, so the
            ' sitemap group and the saved page appear.
            form.LoadFile(file)
            Assert.Equal(cs, form.txtCS.Text)
            Assert.True(form.grpSitemap.Visible)
            Assert.Equal("index.html", form.lstPages.Items(0).SubItems(1).Text)
            AddPage(form, "about.html")
            ' No dialog opens at all, which shows the loaded file is remembered as the save
            ' target.
            Assert.Empty(Answering(AddressOf form.SaveToolStripMenuItem.PerformClick))
        End Using
        Dim saved As String = IO.File.ReadAllText(file)
        ' The database file name is missing from the saved text because the connection string is
        ' stored encrypted, while the page list is stored as readable text.
        Assert.DoesNotContain("site.db", saved)
        Assert.Contains("about.html", saved)
        Using form As Main = ShowMain()
            form.LoadFile(file)
            Assert.Equal(cs, form.txtCS.Text)
            ' A third load shows both pages, confirming that the plain Save wrote the page added
            ' after reopening.
            Assert.Equal(2, form.lstPages.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UnlockStaysDisabledWithoutAPassingCode()
        Using register As New Register
            register.Show()
            register.txtEmailAddress.Text = "owner@example.com"
            Assert.False(register.cmdUnlock.Enabled)
            ' An arbitrary code does not pass for this address, and clearing the address
            ' afterwards also keeps Unlock disabled.
            register.txtRegistrationCode.Text = "QUJDREVGR0hJSktMTU5PUFFSU1RVVldYWVphYmNkZWZnaGlqa2xtbm9w"
            Assert.False(register.cmdUnlock.Enabled)
            register.txtEmailAddress.Text = ""
            Assert.False(register.cmdUnlock.Enabled)
        End Using
    End Sub

End Class
