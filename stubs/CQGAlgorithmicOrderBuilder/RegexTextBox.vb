' Stand-in for the host program: a text box checked against a pattern.
Public Class RegexTextBox
    Inherits TextBox

    Public Property Regex As Regex

    Public Function Validate() As Boolean
        Return Me.Regex.IsMatch(Me.Text)
    End Function
End Class
