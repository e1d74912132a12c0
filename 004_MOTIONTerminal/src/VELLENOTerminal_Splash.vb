Public NotInheritable Class VELLENOTerminal_Splash

    Private Sub SEMTerminal_Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The match is exact and case-sensitive, so "-sem" leaves the flag unchanged.
        For Each commandLineArgument In My.Application.CommandLineArgs
            If commandLineArgument = "-SEM" Then
                ApplicationTitle.Text = "Motion Terminal"
                bStandAlone = True
                Exit For
            End If
        Next
        ' When standalone, the title stays fixed; otherwise the assembly title shows.
        If bStandAlone = True Then
            ApplicationTitle.Text = "Motion Terminal"
        Else
            ApplicationTitle.Text = My.Application.Info.Title
        End If
        ' The label's existing text is the format string, so its placeholders {0} to {3} receive
        ' major, minor, build and revision.
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        Copyright.Text = My.Application.Info.Copyright
    End Sub

End Class
