''' <summary>
''' About box: the program's name, version and maker from My.Application.Info.
''' </summary>
Public Class fAbout

    Private Sub fAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            With My.Application.Info
                lbProduct.Text = .ProductName
                lbVersion.Text = "Version " & .Version.ToString
                lbCompany.Text = .CompanyName
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Close()
    End Sub

End Class
