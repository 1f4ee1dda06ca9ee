' Stand-in for the Windows shell's Shell.Application, which Mono lacks: CreateObject("Shell.Application")
' finds this class by its ProgId. It holds only what Coller.Parcourir_Click calls: BrowseForFolder shows
' Windows Forms' folder dialog and answers the chosen folder, or Nothing on Cancel.
<System.Runtime.InteropServices.ProgId("Shell.Application")>
Public Class ShellApplication
    Public Function BrowseForFolder(ByVal hwnd As Integer, ByVal title As String, ByVal options As Integer) As Object
        Using dialog As New System.Windows.Forms.FolderBrowserDialog()
            dialog.Description = title
            dialog.SelectedPath = System.IO.Directory.GetCurrentDirectory()
            If dialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return Nothing
            Return New ShellFolder(dialog.SelectedPath)
        End Using
    End Function
End Class

' The chosen folder: its Items.Item is the folder's own item, whose Path is the folder's path.
Public Class ShellFolder
    Private ReadOnly folderPath As String
    Public Sub New(ByVal path As String)
        folderPath = path
    End Sub
    Public ReadOnly Property Items As ShellFolder
        Get
            Return Me
        End Get
    End Property
    Public ReadOnly Property Item As ShellFolder
        Get
            Return Me
        End Get
    End Property
    Public ReadOnly Property Path As String
        Get
            Return folderPath
        End Get
    End Property
End Class
