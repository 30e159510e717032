' Checks a text box's contents against an email pattern, treats blank input as valid and moves
' focus back to the box when the text fails.
Imports System.Text.RegularExpressions

Public Class Validation

    Public Shared Function EmailValidation(ByVal text As TextBox) As Boolean
        Dim ValidEmailFormat As String = "^(?("")(""[^""]+?""@)|(([0-9a-z]((\.(?!\.))|[-!#\$%&'\*\+/=\?\^`\{\}\|~\w])*)(?<=[0-9a-z])@))(?(\[)(\[(\d{1,3}\.){3}\d{1,3}\])|(([0-9a-z][-\w]*[0-9a-z]*\.)+[a-z0-9]{2,17}))$"
        If text.Text.Trim <> "" Then
            ' Matching is case-insensitive and runs on the trimmed text, so leading and trailing
            ' spaces do not cause a failure.
            Dim result As Match = Regex.Match(Trim(text.Text), ValidEmailFormat, RegexOptions.IgnoreCase)
            If Not result.Success Then
                text.Focus()
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

End Class
