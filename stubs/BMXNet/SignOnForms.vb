' Stand-in for the BMXNet sign-on and division dialogs: plain forms that ask for the access and
' verify codes, and for the division of a user who has more than one.

Friend Class frmSignOn
    Inherits Form
    Friend txtAccess As New TextBox With {.Name = "txtAccess", .UseSystemPasswordChar = True, .Location = New Point(110, 15), .Width = 160}
    Friend txtVerify As New TextBox With {.Name = "txtVerify", .UseSystemPasswordChar = True, .Location = New Point(110, 45), .Width = 160}

    Public Sub New()
        Text = "RPMS Sign On"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(290, 120)
        Dim cmdOK As New Button With {.Name = "cmdOK", .Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(110, 80)}
        Dim cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(195, 80)}
        Controls.AddRange(New Control() {New Label With {.Text = "Access Code:", .Location = New Point(10, 18)}, txtAccess,
                          New Label With {.Text = "Verify Code:", .Location = New Point(10, 48)}, txtVerify, cmdOK, cmdCancel})
        AcceptButton = cmdOK
        CancelButton = cmdCancel
    End Sub
End Class

Friend Class frmDivision
    Inherits Form
    Friend lstDivision As New ListBox With {.Name = "lstDivision", .Location = New Point(10, 10), .Size = New Size(270, 100)}

    Public Sub New(ByVal dtDivisions As DataTable)
        Text = "Select Division"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(290, 150)
        For Each dr As DataRow In dtDivisions.Rows
            lstDivision.Items.Add(dr("DIVISION"))
        Next
        Dim cmdOK As New Button With {.Name = "cmdOK", .Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(205, 115)}
        Controls.AddRange(New Control() {lstDivision, cmdOK})
        AcceptButton = cmdOK
    End Sub
End Class
