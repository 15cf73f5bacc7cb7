' Stands in for the Infragistics WinForms controls (Infragistics.Win): shared appearance, value list and enums.
Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum DropDownStyle
        [Default]
    End Enum

    Public Enum ValueListDisplayStyle
        [Default]
        DisplayTextAndPicture
    End Enum

    Public Enum EmbeddableElementDisplayStyle
        [Default]
        Office2007
    End Enum

    ''' <summary>Look of an element; only Image is used: an Image, an ImageList key or Nothing.</summary>
    Public Class Appearance
        Public Property Image As Object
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

        Friend Function IndexOf(value As Object) As Integer
            Return ValueListItems.FindIndex(Function(i) Equals(i.DataValue, value))
        End Function
    End Class

End Namespace
