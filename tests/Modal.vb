Imports System.Reflection

''' <summary>
''' Runs an action and answers, in turn, each modal form it opens: a DialogResult closes the form
''' with it; a String is typed as the file name of a file dialog and accepted; a Sub(f) lambda
''' works the form itself. Unanswered forms get Cancel. Returns the texts seen on each form
''' (caption, controls, message).
''' </summary>
Public Module Modal

    Public Function Answer(action As Action, ParamArray answers() As Object) As List(Of String)
        Dim seen As New List(Of String)
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form).ToList()
                        If f.Modal AndAlso f.Visible AndAlso known.Add(f) Then
                            seen.Add(TextOf(f))
                            Dim a As Object = If(seen.Count <= answers.Length, answers(seen.Count - 1), DialogResult.Cancel)
                            ' Answered from the form's own message loop, so that the answer may open further modal forms.
                            f.BeginInvoke(New Action(Sub() Reply(f, a)))
                        End If
                    Next
                End Sub
            t.Start()
            action()
        End Using
        Return seen
    End Function

    Private Sub Reply(f As Form, a As Object)
        If TypeOf a Is String Then
            AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = CStr(a)
            f.AcceptButton.PerformClick()
        ElseIf TypeOf a Is [Delegate] Then
            CType(a, [Delegate]).DynamicInvoke(f)
        Else
            f.DialogResult = CType(a, DialogResult)
        End If
    End Sub

    ''' <summary>The main program's display text of key, as its forms show it.</summary>
    Public Function Text(key As String) As String
        Return Training_Manager_4.Language.GetSingleTonInstance.GetDisplayText(key)
    End Function

    Public Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Function TextOf(f As Form) As String
        Dim fields = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
        Return String.Join(vbLf, {f.Text}.Concat(AllControls(f).Select(Function(c) c.Text)).
            Concat(fields.Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))))
    End Function

End Module
