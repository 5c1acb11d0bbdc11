' Stand-in for the control library that the program was built against and that no registry
' serves: only the SPTextBox members the program calls, written from its callers.
Public Class SPTextBox
    Inherits TextBox

    ''' <summary>
    ''' "Decimale" lets in digits and one decimal separator of the current culture;
    ''' "Decimale_negativo" also lets in a minus sign as the first character.
    ''' </summary>
    Public Property SpFormatNumber As String

    ''' <summary>
    ''' Refused characters are marked handled, and the KeyPress event is raised either way.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        Dim resto As String = Text.Remove(SelectionStart, SelectionLength)
        Dim separatore As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        If e.KeyChar = separatore Then
            e.Handled = resto.Contains(separatore)
        ElseIf e.KeyChar = "-"c AndAlso SpFormatNumber = "Decimale_negativo" Then
            e.Handled = SelectionStart > 0 OrElse resto.StartsWith("-")
        ElseIf Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar)) Then
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub
End Class
