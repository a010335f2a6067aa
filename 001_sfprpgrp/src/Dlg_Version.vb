Public Class Dlg_Version

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A caller that opened the dialog with ShowDialog gets OK as its return value.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Dlg_Version_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetExecutingAssembly returns the assembly holding this dialog, which need not be the
        ' started program, so all three labels describe that assembly.
        Dim assm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        ' The version shown is read from the version resource of the assembly's file on disk.
        Dim ver As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(assm.Location)

        Lbl_Version.Text = "バージョン " & ver.ProductVersion

        Dim pa As System.Reflection.AssemblyProductAttribute = CType(System.Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly(), GetType(System.Reflection.AssemblyProductAttribute)), System.Reflection.AssemblyProductAttribute)
        Lbl_Product.Text = pa.Product
        Dim aa As System.Reflection.AssemblyCopyrightAttribute = CType(System.Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly(), GetType(System.Reflection.AssemblyCopyrightAttribute)), System.Reflection.AssemblyCopyrightAttribute)
        Lbl_Copyright.Text = aa.Copyright
    End Sub

End Class
