' Stand-in for the Scripting runtime's FileSystemObject, over System.IO: GetFolder (error 76,
' "Path not found", for a missing folder), CreateFolder, Folder.Files and File.Name.
Imports System.IO

Namespace Scripting
    Public Class FileSystemObject
        Public Function GetFolder(ByVal FolderPath As String) As Folder
            If Not Directory.Exists(FolderPath) Then Err.Raise(76, "Scripting.FileSystemObject", "Path not found")
            Return New Folder(FolderPath)
        End Function

        ''' <summary>
        ''' An existing folder gives no error here, unlike the Scripting runtime's CreateFolder,
        ''' which raises one.
        ''' </summary>
        Public Function CreateFolder(ByVal Path As String) As Folder
            Directory.CreateDirectory(Path)
            Return New Folder(Path)
        End Function
    End Class

    Public Class Folder
        Private ReadOnly m_Path As String

        Friend Sub New(ByVal path As String)
            m_Path = path
        End Sub

        Public ReadOnly Property Files As IEnumerable(Of File)
            Get
                Return Array.ConvertAll(Directory.GetFiles(m_Path), Function(p) New File(p))
            End Get
        End Property
    End Class

    Public Class File
        Private ReadOnly m_Path As String

        Friend Sub New(ByVal path As String)
            m_Path = path
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Path.GetFileName(m_Path)
            End Get
        End Property
    End Class
End Namespace
