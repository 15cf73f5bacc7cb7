' Stands in for the Infragistics WinForms controls (Infragistics.Win): shared appearance, value list and enums.
Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum DropDownStyle
        [Default]
        DropDown
        DropDownList
    End Enum

    Public Enum ValueListDisplayStyle
        [Default]
        DisplayText
        Picture
        DisplayTextAndPicture
    End Enum

    Public Enum EmbeddableElementDisplayStyle
        [Default]
        Standard
        Office2007
    End Enum

    ''' <summary>Look of an element; only Image is used: an Image, an ImageList key or Nothing.</summary>
    Public Class Appearance
        Private img As Object
        Friend Event Changed As EventHandler

        Public Property Image As Object
            Get
                Return img
            End Get
            Set(value As Object)
                img = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class ValueListItem
        Public Property DataValue As Object
        Public Property DisplayText As String
    End Class

    Public Class ValueList
        Public ReadOnly Property ValueListItems As New List(Of ValueListItem)
        Public Property DisplayStyle As ValueListDisplayStyle

        Public Sub New(key As Integer)
        End Sub

        ''' <summary>Index of the item whose DataValue equals value, or -1.</summary>
        Friend Function IndexOf(value As Object) As Integer
            For i As Integer = 0 To ValueListItems.Count - 1
                Dim d As Object = ValueListItems(i).DataValue
                If d Is Nothing OrElse value Is Nothing Then
                    If d Is value Then Return i
                ElseIf d.Equals(value) OrElse d.ToString() = value.ToString() Then
                    Return i
                End If
            Next
            Return -1
        End Function
    End Class

End Namespace
