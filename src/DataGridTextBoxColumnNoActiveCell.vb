''' <summary>
''' A read-only grid column: its cells never open the text box editor.
''' </summary>
Public Class DataGridTextBoxColumnNoActiveCell
    Inherits DataGridTextBoxColumn

    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
    End Sub
End Class
