' Shared utilities: a counter that steps an alphanumeric code to its next value, an apostrophe
' escaper for SQL literals, and a name search through a control tree.
Option Strict On
Option Explicit On 

Public Class Helpers
  ''' <summary>
  ''' Set the Next number based on the maxLength of the field
  ''' </summary>
  Public Shared Function IncrementString(ByRef cValue As String, ByVal maxlength As Integer) As String

    Dim cAlpha As String = String.Empty
    Dim cNumber As String = String.Empty
    Dim cNewAlphaChar As String = String.Empty
    ' An empty value starts the sequence at 000001.
    If cValue = "" Then
      cNewAlphaChar = "000001"
    Else
      ' An all-Z value (in any case) cannot carry further, so a lowercase a is appended: ZZ
      ' becomes ZZa.
      If cValue.ToUpper() = New String("Z"c, Len(cValue)) Then
        cNewAlphaChar = cValue & "a"
      Else
        cNumber = Right(cValue, 1)
        cAlpha = Left(cValue, Len(cValue) - 1)
        ' A trailing dot stays in place while the text before it is incremented.
        If cNumber = "." Then
          cNewAlphaChar = IncrementString(cAlpha, maxlength) & "."
        Else
          If IsNumeric(cNumber) Then
            ' A 9 becomes 0 and carries into the prefix, or a 1 is prepended when there is no
            ' prefix: A9 becomes B0, 9 becomes 10.
            If cNumber = "9" Then
              cNewAlphaChar = If(cAlpha = "", "1", IncrementString(cAlpha, maxlength)) & CStr(0)
            Else
              cNewAlphaChar = cAlpha & Val(cNumber) + 1
            End If

          Else


            Dim ch As Short = CShort(Asc(cNumber))
            ' A last character that is not a letter gets a 0 appended (X- becomes X-0); z and Z
            ' wrap to a and A with a carry.
            If (ch < Asc("A")) _
            Or (ch > Asc("Z") And ch < Asc("a")) _
            Or (ch > Asc("z")) Then
              cNewAlphaChar = cValue & "0"
            ElseIf ch > Asc("Z") Then
              If ch = Asc("z") Then
                cNewAlphaChar = IncrementString(cAlpha, maxlength) & "a"
              Else
                cNewAlphaChar = cAlpha & Chr(ch + 1)
              End If
            Else
              If ch = Asc("Z") Then
                cNewAlphaChar = IncrementString(cAlpha, maxlength) & "A"
              Else
                cNewAlphaChar = cAlpha & Chr(ch + 1)
              End If
            End If

          End If
        End If
      End If
    End If
    ' The result is cut to maxlength characters, so a carry that lengthens the value loses its
    ' last characters.
    If cNewAlphaChar.Length > maxlength Then cNewAlphaChar = cNewAlphaChar.Substring(0, maxlength)
    Return cNewAlphaChar
  End Function

  ''' <summary>
  ''' Used to handle strings with (') values while creating Sql statements
  ''' </summary>
  Public Shared Function HandleApostropheValues(ByVal Value As String) As String
    Return Replace(Value, "'", "''")
  End Function

  ''' <summary>
  ''' Utility used to find a control by name within the parent
  ''' </summary>
  Public Shared Function FindControl(ByVal C As Control, ByVal Name As String) As Control
    ' Depth-first search that checks the control itself before its children and returns the first
    ' match, or Nothing.
    If C.Name = Name Then Return C
    If C.HasChildren Then
      For Each child As Object In C.Controls
        Dim FoundControl As Control = FindControl(CType(child, Control), Name)
        If Not IsNothing(FoundControl) Then Return FoundControl
      Next
    Else
      Return Nothing
    End If
    Return Nothing
  End Function

End Class
