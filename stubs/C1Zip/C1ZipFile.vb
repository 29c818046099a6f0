' Stand-in for C1.C1Zip's C1ZipFile, handed on to System.IO.Compression. Each Add writes through at once
' (callers never close the archive); Extract writes into the archive's own folder.
Imports System.IO
Imports System.IO.Compression

Namespace C1.C1Zip
    Public Class C1ZipFile
        Friend ZipPath As String
        Public ReadOnly Property Entries As New C1ZipEntryCollection(Me)

        ' A new, empty archive; an existing file of that name is replaced.
        Public Sub Create(fileName As String)
            If File.Exists(fileName) Then File.Delete(fileName)
            Using z = ZipFile.Open(fileName, ZipArchiveMode.Create)
            End Using
            ZipPath = fileName
        End Sub

        Public Sub Open(fileName As String)
            If Not File.Exists(fileName) Then Throw New FileNotFoundException("找不到文件 " & fileName, fileName)
            ZipPath = fileName
        End Sub

        Public Sub Close()
            ZipPath = Nothing
        End Sub
    End Class

    Public Class C1ZipEntry
        Public ReadOnly Property FileName As String
        Friend Sub New(name As String)
            FileName = name
        End Sub
    End Class

    Public Class C1ZipEntryCollection
        Private ReadOnly Owner As C1ZipFile
        Friend Sub New(owner As C1ZipFile)
            Me.Owner = owner
        End Sub

        Private Function Archive(mode As ZipArchiveMode) As ZipArchive
            If Owner.ZipPath Is Nothing Then Throw New InvalidOperationException("没有打开的压缩文件。")
            Return ZipFile.Open(Owner.ZipPath, mode)
        End Function

        Private Shared Function BareName(path As String) As String
            Return path.Substring(Math.Max(path.LastIndexOf("\"c), path.LastIndexOf("/"c)) + 1)
        End Function

        ' Stores the file under its bare name; the file may be open elsewhere (an account in use).
        Public Sub Add(fileName As String)
            Using z = Archive(ZipArchiveMode.Update)
                Dim name = BareName(fileName)
                Dim old = z.GetEntry(name)
                If old IsNot Nothing Then old.Delete()
                Using src As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete),
                      dst = z.CreateEntry(name, CompressionLevel.Optimal).Open()
                    src.CopyTo(dst)
                End Using
            End Using
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As C1ZipEntry
            Get
                Using z = Archive(ZipArchiveMode.Read)
                    Return New C1ZipEntry(z.Entries(index).FullName)
                End Using
            End Get
        End Property

        ' Extracts entry index into the archive's own folder, replacing a file of the same name.
        Public Sub Extract(index As Integer)
            Using z = Archive(ZipArchiveMode.Read)
                Dim en = z.Entries(index)
                Dim dir = Path.GetDirectoryName(Path.GetFullPath(Owner.ZipPath))
                Using src = en.Open(), dst As New FileStream(Path.Combine(dir, BareName(en.FullName)), FileMode.Create, FileAccess.Write)
                    src.CopyTo(dst)
                End Using
            End Using
        End Sub
    End Class
End Namespace
