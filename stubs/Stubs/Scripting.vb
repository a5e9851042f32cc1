' Stand-in for the Scripting runtime (scrrun.dll, COM), which Mono does not have: the file system
' object and text stream that Validate and the forms call, working on real files.
Imports System.IO
Imports System.Text

Namespace Scripting

    Public Class FileSystemObject

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return Directory.Exists(FolderSpec)
        End Function

        Public Sub CreateFolder(ByVal Path As String)
            Directory.CreateDirectory(Path)
        End Sub

        Public Function CreateTextFile(ByVal FileName As String, ByVal Overwrite As Boolean, ByVal Unicode As Boolean) As TextStream
            Dim Mode As FileMode = If(Overwrite, FileMode.Create, FileMode.CreateNew)
            Return New TextStream(New StreamWriter(New FileStream(FileName, Mode), If(Unicode, Encoding.Unicode, Encoding.Default)))
        End Function
    End Class

    ' The coclass name that New is usually called on; it is the same object.
    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

    Public Class TextStream
        Private ReadOnly Writer As StreamWriter

        Public Sub New(ByVal Writer As StreamWriter)
            Me.Writer = Writer
        End Sub

        Public Sub WriteLine(ByVal Text As String)
            Writer.Write(Text & vbCrLf)
        End Sub

        Public Sub Close()
            Writer.Close()
        End Sub
    End Class

End Namespace
