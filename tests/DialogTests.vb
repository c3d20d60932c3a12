Imports Sitemap_Admin

''' <summary>The connection string's Data Link dialog and the About box.</summary>
Public Class DialogTests

    <Fact>
    Public Sub DataLinkDialogEditsTheConnectionString()
        Using form As Main = ShowMain()
            form.txtCS.Text = "Data Source=old.db"
            ' This answer first checks that the dialog opened with the current connection string,
            ' then types a new one and confirms with OK.
            Dim edit As Action(Of Form) =
                Sub(dialog)
                    Dim box As TextBox = FindControls(dialog).OfType(Of TextBox).Single()
                    Assert.Equal("Data Source=old.db", box.Text)
                    box.Text = "Data Source=new.db"
                    Click("OK")(dialog)
                End Sub
            ' Exactly one dialog opened, and its OK wrote the edited text back into txtCS.
            Assert.Single(Answering(AddressOf form.cmdBuildCS.PerformClick, edit))
            Assert.Equal("Data Source=new.db", form.txtCS.Text)

            ' Text typed and then cancelled must leave txtCS as it was after the OK above.
            Dim cancel As Action(Of Form) =
                Sub(dialog)
                    FindControls(dialog).OfType(Of TextBox).Single().Text = "Data Source=other.db"
                    Click("Cancel")(dialog)
                End Sub
            Answering(AddressOf form.cmdBuildCS.PerformClick, cancel)
            Assert.Equal("Data Source=new.db", form.txtCS.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutBoxShowsTheVersionAndOKClosesIt()
        ' The text is captured inside the answer, while the About box is still open, and checked
        ' after the window is disposed.
        Dim shown As String = ""
        Using form As Main = ShowMain()
            Dim read As Action(Of Form) =
                Sub(dialog)
                    ' Every control's text is joined, so the version passes wherever it is shown
                    ' on the box.
                    shown = String.Join(" ", FindControls(dialog).Select(Function(c) c.Text))
                    Click("OK")(dialog)
                End Sub
            Assert.Single(Answering(AddressOf form.AboutToolStripMenuItem.PerformClick, read))
        End Using
        ' Compared with the assembly version, which is what My.Application.Info.Version reports.
        Assert.Contains(GetType(Main).Assembly.GetName().Version.ToString(), shown)
    End Sub

End Class
