' Stand-in for Outlook's interop types MAPIFolder, Folders and Items (Microsoft.Office.Interop.Outlook):
' a folder is a directory of the store, its items are the *.eml files in it.
Namespace Microsoft.Office.Interop.Outlook

    Public Class MAPIFolder
        Private ReadOnly dirPath As String

        Friend Sub New(dirPath As String)
            If Not Directory.Exists(dirPath) Then Throw New DirectoryNotFoundException(dirPath)
            Me.dirPath = dirPath
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Path.GetFileName(dirPath)
            End Get
        End Property

        Public ReadOnly Property EntryID As String
            Get
                Return Store.IDFromPath(dirPath)
            End Get
        End Property

        ' "\\" and then the folder names from the top folder down, joined by "\"
        Public ReadOnly Property FolderPath As String
            Get
                Return ("\\" & Path.GetFileName(Store.Root) & Store.RelativePath(dirPath)).TrimEnd("/"c).Replace("/", "\")
            End Get
        End Property

        ''' <summary>
        ''' Always mail in this stub, whatever the folder holds, unlike Outlook, which gives
        ''' calendar, contact and task folders their own item type.
        ''' </summary>
        Public ReadOnly Property DefaultItemType As OlItemType
            Get
                Return OlItemType.olMailItem
            End Get
        End Property

        Public ReadOnly Property Items As Items
            Get
                Return New Items(Store.Sorted(Directory.GetFiles(dirPath, "*.eml")))
            End Get
        End Property

        Public ReadOnly Property Folders As Folders
            Get
                Return New Folders(Store.Sorted(Directory.GetDirectories(dirPath)))
            End Get
        End Property
    End Class

    Public Class Folders
        Private ReadOnly dirPaths As String()

        Friend Sub New(dirPaths As String())
            Me.dirPaths = dirPaths
        End Sub

        Public Function GetFirst() As MAPIFolder
            If dirPaths.Length = 0 Then Return Nothing
            Return New MAPIFolder(dirPaths(0))
        End Function

        Public Iterator Function GetEnumerator() As IEnumerator(Of MAPIFolder)
            For Each dirPath As String In dirPaths
                Yield New MAPIFolder(dirPath)
            Next
        End Function
    End Class

    Public Class Items
        Private ReadOnly files As String()

        Friend Sub New(files As String())
            Me.files = files
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return files.Length
            End Get
        End Property

        Public Iterator Function GetEnumerator() As IEnumerator
            For Each file As String In files
                Yield New MailItem(file)
            Next
        End Function
    End Class

End Namespace
