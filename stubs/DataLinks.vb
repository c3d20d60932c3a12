' Stand-in for the Data Link dialog (MSDASC.DataLinks) and ADO's Connection (ADODB.Connection),
' COM components that Main.vb's cmdBuildCS_Click uses on Windows. PromptEdit shows a plain modal
' dialog in which the connection string is edited.
Namespace Global.ADODB

    Public Class ConnectionClass
        Public ConnectionString As String
    End Class

End Namespace

Namespace Global.MSDASC

    Public Class DataLinksClass

        ' OK stores the edited string in the connection and returns True; Cancel changes nothing.
        Public Function PromptEdit(ByRef connection As Object) As Boolean
            Using dialog As New Form, txtConnectionString As New TextBox, cmdOK As New Button, cmdCancel As New Button
                dialog.Text = "Data Link Properties"
                dialog.FormBorderStyle = FormBorderStyle.FixedDialog
                dialog.StartPosition = FormStartPosition.CenterParent
                dialog.MinimizeBox = False
                dialog.MaximizeBox = False
                dialog.ShowInTaskbar = False
                dialog.ClientSize = New Size(460, 72)
                txtConnectionString.Name = "txtConnectionString"
                txtConnectionString.SetBounds(8, 10, 444, 20)
                txtConnectionString.Text = connection.ConnectionString
                cmdOK.Text = "OK"
                cmdOK.DialogResult = DialogResult.OK
                cmdOK.SetBounds(296, 40, 75, 23)
                cmdCancel.Text = "Cancel"
                cmdCancel.DialogResult = DialogResult.Cancel
                cmdCancel.SetBounds(377, 40, 75, 23)
                dialog.Controls.AddRange(New Control() {txtConnectionString, cmdOK, cmdCancel})
                dialog.AcceptButton = cmdOK
                dialog.CancelButton = cmdCancel
                If dialog.ShowDialog() <> DialogResult.OK Then Return False
                connection.ConnectionString = txtConnectionString.Text
                Return True
            End Using
        End Function

    End Class

End Namespace
