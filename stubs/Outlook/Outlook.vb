' Stand-in for Outlook's automation object, for machines without Outlook or COM. It is not
' Outlook: it holds only the members that PSTPro calls, and keeps the profile's stores in a
' plain text file, one per line (the path of a .pst, or a mailbox's name with no path), named
' by the environment variable OUTLOOK_PROFILE, else Outlook\profile.txt in the user's
' application data folder. The file is read on each call.
Imports System.IO
Imports System.Text

Public Class Application

    Public Function GetNamespace(ByVal Type As String) As MapiNamespace
        Return New MapiNamespace()
    End Function

End Class

Public Class MapiNamespace

    Private Shared Function ProfilePath() As String
        Dim p As String = Environment.GetEnvironmentVariable("OUTLOOK_PROFILE")
        If String.IsNullOrEmpty(p) Then
            p = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Outlook", "profile.txt")
        End If
        Return p
    End Function

    Private Shared Function Stores() As List(Of String)
        If Not File.Exists(ProfilePath()) Then Return New List(Of String)
        Return File.ReadAllLines(ProfilePath()).Where(Function(s) s <> "").ToList()
    End Function

    ''' <summary>One top folder per store of the profile.</summary>
    Public ReadOnly Property Folders As List(Of MapiFolder)
        Get
            Return Stores().Select(Function(s) New MapiFolder(s)).ToList()
        End Get
    End Property

    ''' <summary>Attaches a personal folders file, which must begin with the signature "!BDN".</summary>
    Public Sub AddStore(ByVal Store As String)
        Dim signature(3) As Byte
        Using f As FileStream = File.OpenRead(Store)
            f.Read(signature, 0, 4)
        End Using
        If Encoding.ASCII.GetString(signature) <> "!BDN" Then
            Throw New InvalidDataException("'" & Store & "' is not a personal folders file.")
        End If
        If Not Stores().Contains(Store) Then
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(ProfilePath())))
            File.AppendAllText(ProfilePath(), Store & Environment.NewLine)
        End If
    End Sub

End Class

Public Class MapiFolder

    Public Sub New(ByVal store As String)
        ' The store's line as UTF-16 little-endian bytes, two hex digits a byte.
        StoreID = BitConverter.ToString(Encoding.Unicode.GetBytes(store)).Replace("-", "")
    End Sub

    Public ReadOnly Property StoreID As String

End Class
