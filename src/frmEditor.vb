''' <summary>
''' Texteingabe-Dialog: der Aufrufer setzt die Aufforderung als Text und liest uteEditor.Text nach OK.
''' </summary>
Public Class frmEditor

End Class
