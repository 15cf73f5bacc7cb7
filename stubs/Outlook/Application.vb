' Stand-in for Outlook's interop types Application, ApplicationClass, NameSpace, OlItemType and OlBodyFormat
' (Microsoft.Office.Interop.Outlook). The mail store is the folder named by the environment variable OUTLOOK_STORE.
Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Enum OlBodyFormat
        olFormatUnspecified = 0
        olFormatPlain = 1
        olFormatHTML = 2
        olFormatRichText = 3
    End Enum

    Public Class Application
        Public ReadOnly Property Session As New [NameSpace]
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class [NameSpace]
        ' The top folder of the store
        Public ReadOnly Property Folders As New Folders({Store.Root})

        Public Function GetFolderFromID(EntryID As String) As MAPIFolder
            Return New MAPIFolder(Store.PathFromID(EntryID))
        End Function

        Public Function GetItemFromID(EntryID As String) As Object
            Return New MailItem(Store.PathFromID(EntryID))
        End Function
    End Class

    ' EntryIDs are the hex-coded UTF-8 of the path relative to the store ("/" separated), so they survive a refresh and a Save.
    Friend Module Store
        Friend ReadOnly Property Root As String
            Get
                Return Path.GetFullPath(Environment.GetEnvironmentVariable("OUTLOOK_STORE")).TrimEnd(Path.DirectorySeparatorChar)
            End Get
        End Property

        Friend Function RelativePath(fullPath As String) As String
            Return "/" & fullPath.Substring(Root.Length).Replace(Path.DirectorySeparatorChar, "/"c).Trim("/"c)
        End Function

        Friend Function IDFromPath(fullPath As String) As String
            Return BitConverter.ToString(System.Text.Encoding.UTF8.GetBytes(RelativePath(fullPath))).Replace("-", "")
        End Function

        Friend Function PathFromID(entryID As String) As String
            Dim bytes(entryID.Length \ 2 - 1) As Byte
            For i As Integer = 0 To bytes.Length - 1
                bytes(i) = Convert.ToByte(entryID.Substring(i * 2, 2), 16)
            Next
            Dim parts As String() = System.Text.Encoding.UTF8.GetString(bytes).Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
            Return Path.Combine({Root}.Concat(parts).ToArray())
        End Function

        Friend Function Sorted(names As String()) As String()
            Array.Sort(names, StringComparer.OrdinalIgnoreCase)
            Return names
        End Function
    End Module

End Namespace
