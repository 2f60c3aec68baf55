' Stands in for the ZipForge zip component (ComponentAce): the members the program calls, handed on to
' System.IO.Compression. Masks are file names or wildcards (* ?), taken relative to BaseDir.
Imports System.IO
Imports System.IO.Compression

Namespace ComponentAce.Compression.ZipForge

    Public Class ZipForge
        Private mFlujo As FileStream
        Private mZip As ZipArchive

        ''' <summary>The archive file.</summary>
        Public Property FileName As String
        ''' <summary>The folder that AddFiles reads from and ExtractFiles writes to.</summary>
        Public Property BaseDir As String

        ''' <summary>FileMode.Create makes a new archive; FileMode.Open opens an existing one.</summary>
        Public Sub OpenArchive(ByVal mode As FileMode)
            CloseArchive()
            mFlujo = New FileStream(FileName, mode, FileAccess.ReadWrite)
            mZip = New ZipArchive(mFlujo, ZipArchiveMode.Update)
        End Sub

        Public Sub CloseArchive()
            If mZip IsNot Nothing Then mZip.Dispose()
            If mFlujo IsNot Nothing Then mFlujo.Dispose()
            mZip = Nothing
            mFlujo = Nothing
        End Sub

        ''' <summary>Adds the files matching the mask (an entry of the same name is replaced).</summary>
        Public Sub AddFiles(ByVal FileMask As String)
            Abierto()
            Dim strRuta As String = Path.Combine(Carpeta(), FileMask)
            For Each strArchivo In Directory.GetFiles(Path.GetDirectoryName(strRuta), Path.GetFileName(strRuta))
                Dim strNombre As String = Path.GetFileName(strArchivo)
                Dim ent = mZip.GetEntry(strNombre)
                If ent IsNot Nothing Then ent.Delete()
                mZip.CreateEntryFromFile(strArchivo, strNombre)
            Next
        End Sub

        ''' <summary>Extracts the entries matching the mask into BaseDir, overwriting files there.</summary>
        Public Sub ExtractFiles(ByVal FileMask As String)
            Abierto()
            Dim strBase As String = Carpeta()
            For Each ent In New List(Of ZipArchiveEntry)(mZip.Entries)
                If ent.Name <> "" AndAlso (LCase(ent.FullName) Like LCase(FileMask) OrElse LCase(ent.Name) Like LCase(FileMask)) Then
                    Dim strDestino As String = Path.Combine(strBase, ent.FullName)
                    Directory.CreateDirectory(Path.GetDirectoryName(strDestino))
                    ent.ExtractToFile(strDestino, True)
                End If
            Next
        End Sub

        Private Sub Abierto()
            If mZip Is Nothing Then Throw New InvalidOperationException("Archive is not open")
        End Sub

        Private Function Carpeta() As String
            Return If(String.IsNullOrEmpty(BaseDir), Directory.GetCurrentDirectory(), BaseDir)
        End Function
    End Class

End Namespace
