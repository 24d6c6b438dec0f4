' Stand-in for Chilkat .NET (namespace Chilkat): Zip, ZipEntry and Global as cls_Sauvegarde (the .plex job file)
' and frm_Demarrage use them, written over System.IO.Compression. Paths may use "\" or "/".
' No unlock code is made: Global.UnlockBundle refuses every code, and Zip works without it.
Option Strict On
Imports System.IO
Imports System.IO.Compression

Namespace Chilkat

    Public Class [Global]
        ''' <summary>Refuses every code: there is no unlock code here.</summary>
        Public Function UnlockBundle(unlockCode As String) As Boolean
            Return False
        End Function
    End Class

    Public Class ZipEntry
        ''' <summary>Path of the entry inside the archive, with "/" between folders.</summary>
        Public Property FileName As String
    End Class

    Public Class Zip
        Implements IDisposable

        Private mChemin As String
        ' Entries of the archive: name in the archive -> file on disk (Nothing for an archive opened by OpenZip).
        Private ReadOnly mEntrees As New List(Of KeyValuePair(Of String, String))

        Private Shared Function Normaliser(chemin As String) As String
            If Path.DirectorySeparatorChar = "/"c Then Return chemin.Replace("\"c, "/"c)
            Return chemin
        End Function

        ''' <summary>Starts a new, empty archive to be written to the given path.</summary>
        Public Function NewZip(zipPath As String) As Boolean
            mChemin = Normaliser(zipPath)
            mEntrees.Clear()
            Return True
        End Function

        ''' <summary>Adds the files matching "folder\mask" (subfolders too when recurse), named relative to that folder.</summary>
        Public Function AppendFiles(filePattern As String, recurse As Boolean) As Boolean
            Dim motif As String = filePattern.Replace("\"c, "/"c)
            Dim i As Integer = motif.LastIndexOf("/"c)
            Dim dossier As String = If(i < 0, ".", Normaliser(filePattern.Substring(0, i)))
            Dim masque As String = motif.Substring(i + 1)
            If masque = "" Then masque = "*"
            If Not Directory.Exists(dossier) Then Return False
            Dim racine As String = Path.GetFullPath(dossier).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim options As SearchOption = If(recurse, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly)
            For Each fichier As String In Directory.GetFiles(racine, masque, options)
                Dim nom As String = fichier.Substring(racine.Length).Replace(Path.DirectorySeparatorChar, "/"c)
                mEntrees.Add(New KeyValuePair(Of String, String)(nom, fichier))
            Next
            Return True
        End Function

        ''' <summary>Writes the archive begun by NewZip (replacing any file there) and closes it.</summary>
        Public Function WriteZipAndClose() As Boolean
            If mChemin Is Nothing Then Return False
            If File.Exists(mChemin) Then File.Delete(mChemin)
            Using archive As ZipArchive = ZipFile.Open(mChemin, ZipArchiveMode.Create)
                For Each e As KeyValuePair(Of String, String) In mEntrees
                    archive.CreateEntryFromFile(e.Value, e.Key, CompressionLevel.Optimal)
                Next
            End Using
            mEntrees.Clear()
            mChemin = Nothing
            Return True
        End Function

        ''' <summary>Opens an existing archive and reads its list of entries.</summary>
        Public Function OpenZip(zipPath As String) As Boolean
            mEntrees.Clear()
            mChemin = Normaliser(zipPath)
            If Not File.Exists(mChemin) Then Return False
            Using archive As ZipArchive = ZipFile.OpenRead(mChemin)
                For Each e As ZipArchiveEntry In archive.Entries
                    mEntrees.Add(New KeyValuePair(Of String, String)(e.FullName.Replace("\"c, "/"c), Nothing))
                Next
            End Using
            Return True
        End Function

        Public ReadOnly Property NumEntries As Integer
            Get
                Return mEntrees.Count
            End Get
        End Property

        Public Function GetEntryByIndex(index As Integer) As ZipEntry
            If index < 0 OrElse index >= mEntrees.Count Then Return Nothing
            Return New ZipEntry With {.FileName = mEntrees(index).Key}
        End Function

        ''' <summary>Extracts every entry of the opened archive under dirPath, overwriting existing files.</summary>
        Public Function Extract(dirPath As String) As Boolean
            If mChemin Is Nothing OrElse Not File.Exists(mChemin) Then Return False
            Dim racine As String = Path.GetFullPath(Normaliser(dirPath))
            Using archive As ZipArchive = ZipFile.OpenRead(mChemin)
                For Each e As ZipArchiveEntry In archive.Entries
                    Dim nom As String = e.FullName.Replace("\"c, "/"c)
                    Dim cible As String = Path.GetFullPath(Path.Combine(racine, nom.Replace("/"c, Path.DirectorySeparatorChar)))
                    If nom.EndsWith("/") Then
                        Directory.CreateDirectory(cible)
                    Else
                        Directory.CreateDirectory(Path.GetDirectoryName(cible))
                        e.ExtractToFile(cible, True)
                    End If
                Next
            End Using
            Return True
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            mEntrees.Clear()
            mChemin = Nothing
        End Sub
    End Class

End Namespace
