' Stand-in for the MoleZip COM zip component, which can't be had here.
' ZipFile and ZipFileClass are a COM-style pair, so that each can be created with New and held in a
' variable of the other type. The zip work is handed on to the framework's System.IO.Compression;
' the archive is opened for each call and closed again, so Close only forgets the file.

Namespace MoleZip
    <ComImport(), Guid("6B2F3C1E-5D4A-4E8B-9C7D-2A1F0E3B4C5D"), CoClass(GetType(ZipFileClass))>
    Public Interface ZipFile
        Sub Create(ByVal sPath As String, ByVal bOverwrite As Boolean)
        Sub Open(ByVal sPath As String, ByVal bReadOnly As Boolean)
        Sub Close()
        Sub PackInplace(ByVal sName As String, ByVal sFile As String, ByVal iLevel As Integer)
        Function Enumerate() As IRecordsEnumerator
        Sub Extract(ByVal sName As String, ByVal sDestination As String)
    End Interface

    Public Interface IRecordsEnumerator
        Sub [Next]()
        ReadOnly Property value As String
    End Interface

    Public Class ZipFileClass
        Implements ZipFile

        Private sZipPath As String
        Private zipMode As ZipArchiveMode

        Public Sub Create(ByVal sPath As String, ByVal bOverwrite As Boolean) Implements ZipFile.Create
            Using fs As New FileStream(sPath, If(bOverwrite, FileMode.Create, FileMode.CreateNew))
                Dim archive As New ZipArchive(fs, ZipArchiveMode.Create)
                archive.Dispose()
            End Using
            Open(sPath, False)
        End Sub

        Public Sub Open(ByVal sPath As String, ByVal bReadOnly As Boolean) Implements ZipFile.Open
            If Not File.Exists(sPath) Then Throw New FileNotFoundException("No zip file at " & sPath, sPath)
            sZipPath = sPath
            zipMode = If(bReadOnly, ZipArchiveMode.Read, ZipArchiveMode.Update)
        End Sub

        Public Sub Close() Implements ZipFile.Close
            sZipPath = Nothing
        End Sub

        Public Sub PackInplace(ByVal sName As String, ByVal sFile As String, ByVal iLevel As Integer) Implements ZipFile.PackInplace
            Dim level As CompressionLevel = CompressionLevel.Optimal
            If iLevel = 0 Then
                level = CompressionLevel.NoCompression
            ElseIf iLevel < 6 Then
                level = CompressionLevel.Fastest
            End If
            Using archive As ZipArchive = funcOpenArchive(zipMode), input As FileStream = File.OpenRead(sFile)
                Using output As Stream = archive.CreateEntry(sName, level).Open()
                    input.CopyTo(output)
                End Using
            End Using
        End Sub

        Public Function Enumerate() As IRecordsEnumerator Implements ZipFile.Enumerate
            Dim names As New List(Of String)
            Using archive As ZipArchive = funcOpenArchive(ZipArchiveMode.Read)
                For Each entry As ZipArchiveEntry In archive.Entries
                    names.Add(entry.FullName)
                Next
            End Using
            Return New RecordsEnumerator(names)
        End Function

        Public Sub Extract(ByVal sName As String, ByVal sDestination As String) Implements ZipFile.Extract
            Using archive As ZipArchive = funcOpenArchive(ZipArchiveMode.Read)
                Dim entry As ZipArchiveEntry = archive.GetEntry(sName)
                If entry Is Nothing Then Throw New FileNotFoundException(sName & " is not in " & sZipPath, sName)
                Using input As Stream = entry.Open(), output As FileStream = File.Create(sDestination)
                    input.CopyTo(output)
                End Using
            End Using
        End Sub

        Private Function funcOpenArchive(ByVal mode As ZipArchiveMode) As ZipArchive
            If sZipPath Is Nothing Then Throw New InvalidOperationException("No zip file is open.")
            Dim access As FileAccess = If(mode = ZipArchiveMode.Read, FileAccess.Read, FileAccess.ReadWrite)
            Return New ZipArchive(New FileStream(sZipPath, FileMode.Open, access), mode)
        End Function
    End Class

    ' Walks the names of an archive's entries; value is "" before the first Next and past the last.
    Friend Class RecordsEnumerator
        Implements IRecordsEnumerator

        Private ReadOnly names As List(Of String)
        Private iPosition As Integer = -1

        Public Sub New(ByVal entryNames As List(Of String))
            names = entryNames
        End Sub

        Public Sub [Next]() Implements IRecordsEnumerator.Next
            If iPosition < names.Count Then iPosition += 1
        End Sub

        Public ReadOnly Property value As String Implements IRecordsEnumerator.value
            Get
                If iPosition < 0 Or iPosition >= names.Count Then Return ""
                Return names(iPosition)
            End Get
        End Property
    End Class
End Namespace
