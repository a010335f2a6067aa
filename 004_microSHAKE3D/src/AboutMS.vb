' Fills the about dialog when it loads, building its caption from the application title and a
' description box from assembly info and resource strings. The OK button closes the form.
Imports System.IO
Public Class AboutMS

    Private Sub AboutMSBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AboutMS フォームのテキストを設定する
        ' ｢バージョン情報 AboutMS｣
        Me.TextBoxDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Dim sAppTitle As String
        ' Falls back to the assembly name without its extension when the Title attribute is empty,
        ' so the caption still gets a name.
        If My.Application.Info.Title <> "" Then
            sAppTitle = My.Application.Info.Title
        Else
            sAppTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' The designer caption acts as the format string, so the title only appears if that
        ' caption holds a {0} placeholder.
        Me.Text = String.Format(Me.Text, sAppTitle)

        Dim sProductName As String = My.Application.Info.ProductName
        ' The resource string is a template that receives the full version string.
        Dim sVerIs As String = String.Format(My.Resources.Resources.strVerIs, My.Application.Info.Version.ToString)
        Dim sCopyright As String = My.Application.Info.Copyright
        Dim sFENSABEX As String = Space(8) & My.Resources.Resources.strFENSABEX
        Dim sAppDescription As String = "(" & My.Resources.Resources.strAppDescription & ")"
        Dim sFENSABEXHomePage As String = Space(8) & "(http://www.vendor.example)"

        '
        ' 情報部分
        '
        Me.TextBoxDescription.Text = sProductName & vbCrLf & _
                                     sAppDescription & RepeatChr(vbCrLf, 2) & _
                                     sVerIs & RepeatChr(vbCrLf, 2) & _
                                     sCopyright & RepeatChr(vbCrLf, 3) & _
                                     sFENSABEX & vbCrLf & _
                                     sFENSABEXHomePage

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub


End Class
