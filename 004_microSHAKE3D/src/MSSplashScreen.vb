Public NotInheritable Class MSSplashScreen

    Private Sub MSSplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' スプラッシュ画面のテキスト: タイトル、バージョン、著作権
        ' An empty Title falls back to the assembly name, as in AboutMS.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Version.Text = String.Format(My.Resources.strVerIs, My.Application.Info.Version.ToString)
        Copyright.Text = My.Application.Info.Copyright
    End Sub

End Class
