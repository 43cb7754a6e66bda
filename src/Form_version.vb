''' <summary>
''' On load, the name label is filled from the assembly's product attribute and the label below it
''' from the assembly version; indexing (0) fails if the product attribute is absent.
''' </summary>
Public Class Form_version
    ' 名前とバージョンはアセンブリから読む
    Private Sub Form_version_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim asm As Reflection.Assembly = GetType(Form_version).Assembly
        Label_name.Text = CType(asm.GetCustomAttributes(GetType(Reflection.AssemblyProductAttribute), False)(0), Reflection.AssemblyProductAttribute).Product
        Label_version.Text = "バージョン " & asm.GetName().Version.ToString()
    End Sub
End Class
