' Stands in for the Infragistics WinForms controls (Infragistics.Win.UltraWinMaskedEdit): a masked edit built on a TextBox.
Namespace Infragistics.Win.UltraWinMaskedEdit

    Public Enum EditAsType
        UseSpecifiedMask
        [String]
    End Enum

    ''' <summary>
    ''' InputMask: '&amp;' any character, '&gt;' upper-cases what follows, others are literals. Text is the shown
    ''' value (PromptChar in empty places); each edit is refilled from its data characters, skipping literals.
    ''' </summary>
    Public Class UltraMaskedEdit
        Inherits TextBox
        Private mask As String = ""
        Private places As String = ""  ' a literal, or ChrW(0) for a data place
        Private upper As New List(Of Boolean)
        Private prompt As Char = "_"c
        Private busy As Boolean
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property EditAs As EditAsType

        Public Property InputMask As String
            Get
                Return mask
            End Get
            Set(value As String)
                Dim d As String = Data(MyBase.Text)
                mask = value
                places = ""
                upper.Clear()
                Dim up As Boolean
                For Each c As Char In value
                    If c = ">"c Then up = True : Continue For
                    places &= If(c = "&"c, ChrW(0), c)
                    upper.Add(up)
                Next
                ShowText(Render(d), 0)
            End Set
        End Property

        Public Property PromptChar As Char
            Get
                Return prompt
            End Get
            Set(value As Char)
                Dim d As String = Data(MyBase.Text)
                prompt = value
                ShowText(Render(d), 0)
            End Set
        End Property

        ''' <summary>The data characters of s: all but prompts and the mask's literals.</summary>
        Private Function Data(s As String) As String
            Dim sb As New Text.StringBuilder
            For Each c As Char In s
                If c <> prompt AndAlso places.IndexOf(c) < 0 Then sb.Append(c)
            Next
            Return sb.ToString()
        End Function

        Private Function Render(d As String) As String
            If mask = "" Then Return d
            Dim sb As New Text.StringBuilder
            Dim n As Integer
            For i As Integer = 0 To places.Length - 1
                If places(i) <> ChrW(0) Then
                    sb.Append(places(i))
                ElseIf n < d.Length Then
                    sb.Append(If(upper(i), Char.ToUpper(d(n)), d(n)))
                    n += 1
                Else
                    sb.Append(prompt)
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Index just after the n-th data place; after an insert, also past the literals that follow.</summary>
        Private Function CaretAfter(n As Integer, stepOver As Boolean) As Integer
            Dim pos As Integer
            While pos < places.Length AndAlso (n > 0 OrElse (stepOver AndAlso places(pos) <> ChrW(0)))
                If places(pos) = ChrW(0) Then n -= 1
                pos += 1
            End While
            Return pos
        End Function

        Private Sub ShowText(s As String, caret As Integer)
            busy = True
            Try
                MyBase.Text = s
                SelectionStart = Math.Min(caret, s.Length)
            Finally
                busy = False
            End Try
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If busy Then Return
            Dim raw As String = MyBase.Text
            If mask <> "" Then
                Dim caret As Integer = Math.Min(SelectionStart, raw.Length)
                Dim shown As String = Render(Data(raw))
                If shown <> raw Then ShowText(shown, CaretAfter(Data(raw.Substring(0, caret)).Length, raw.Length > shown.Length))
            End If
            MyBase.OnTextChanged(e)
        End Sub
    End Class

End Namespace
