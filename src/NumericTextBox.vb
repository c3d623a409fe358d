''' <summary>
''' A TextBox that takes only what a number needs: digits, one decimal point, a leading minus
''' sign and the editing keys. AllowSpace lets a space through as well.
''' </summary>
Public Class NumericTextBox
    Inherits TextBox

    Public Property AllowSpace As Boolean

    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        Dim decimalSeparator As String = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        Dim negativeSign As String = Globalization.NumberFormatInfo.CurrentInfo.NegativeSign
        Dim key As String = e.KeyChar.ToString
        If Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then
        ElseIf key = decimalSeparator AndAlso Not Me.Text.Remove(Me.SelectionStart, Me.SelectionLength).Contains(decimalSeparator) Then
        ElseIf key = negativeSign AndAlso Me.SelectionStart = 0 AndAlso Not Me.Text.Remove(Me.SelectionStart, Me.SelectionLength).Contains(negativeSign) Then
        ElseIf AllowSpace AndAlso e.KeyChar = " "c Then
        Else
            e.Handled = True
        End If
    End Sub
End Class
