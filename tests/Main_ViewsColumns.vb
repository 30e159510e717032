Imports Training_Manager_4

''' <summary>The list's columns.</summary>
Public Class Main_ViewsColumns
    Inherits ViewsTest

    ''' <summary>
    ''' Fetched from the current view on each call, so no helper keeps a grid across view switches
    ''' or refreshes.
    ''' </summary>
    Private Function Grid() As DataGridView
        Return P.View.GetGridView()
    End Function

    ''' <summary>Right-clicks the header of column name and picks the hide item of the menu that opens.</summary>
    Private Function HideColumn(name As String, ParamArray answers() As Object) As List(Of String)
        ' Row index -1 gives the column header's rectangle; with False the full cell is returned
        ' even if partly hidden.
        Dim r = Grid().GetCellDisplayRectangle(Grid().Columns(name).Index, -1, False)
        ' A right-button mouse-up 5 pixels inside the header's top-left corner, raised through
        ' OnMouseUp, is what sets up the context menu read next.
        Raise(Grid(), "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, r.X + 5, r.Y + 5, 0))
        Dim menu = Grid().ContextMenuStrip
        ' The menu must hold exactly one menu item, the hide entry.
        Dim item = menu.Items.OfType(Of ToolStripMenuItem).Single()
        ' Its text is message 000522 formatted with the column's header text, after six leading
        ' spaces.
        Assert.Equal("      " & String.Format(Text("000522"), Grid().Columns(name).HeaderText), item.Text)
        Dim seen = Modal.Answer(Sub() item.PerformClick(), answers)
        ' Closing the menu keeps it from staying open into the next step.
        menu.Close()
        Return seen
    End Function

    ''' <summary>Column name: visible, display index and width, in the grid and in tblColumns.</summary>
    Private Function Layout(view As Integer, name As String) As String
        ' Gives, for example, "True 0 150 | -1 0 150": the grid's Visible, DisplayIndex and Width,
        ' then the same three as stored for that view and column, where a visible column reads -1.
        Dim c = Grid().Columns(name)
        Return c.Visible & " " & c.DisplayIndex & " " & c.Width & " | " &
            Q(String.Format("SELECT Visible || ' ' || DisplayIndex || ' ' || Width FROM tblColumns WHERE ViewID={0} AND ColumnName='{1}'", view, name))
    End Function

    <Fact>
    Public Sub HideColumn_NotTheLast_243_251()
        Rows()
        P.Start()
        ' Hiding a column that is not the last visible one opens no dialog and is stored at once.
        Assert.Empty(HideColumn("EmployeeNotes"))
        Assert.False(Grid().Columns("EmployeeNotes").Visible)
        Assert.Equal("False", Q("SELECT Visible FROM tblColumns WHERE ViewID=0 AND ColumnName='EmployeeNotes'"))
        Press(P.Main.EmployeeView1.btnRefresh)
        Assert.False(Grid().Columns("EmployeeNotes").Visible)
        ' Leaves EmployeeName the only visible column, so hiding it shows message 000243 and it
        ' stays visible.
        D.ExecuteNonQuery("UPDATE tblColumns SET Visible=0 WHERE ViewID=0 AND ColumnName<>'EmployeeName'")
        Press(P.Main.EmployeeView1.btnRefresh)
        Assert.Contains(Text("000243"), HideColumn("EmployeeName", DialogResult.OK).Single())
        Assert.True(Grid().Columns("EmployeeName").Visible)

        P.Click("mnuViewTraining")
        ' The training view refuses the same with message 000251 and keeps TrainingName stored as
        ' visible.
        D.ExecuteNonQuery("UPDATE tblColumns SET Visible=0 WHERE ViewID=1 AND ColumnName<>'TrainingName'")
        Press(P.Main.TrainingView1.btnRefresh)
        Assert.Contains(Text("000251"), HideColumn("TrainingName", DialogResult.OK).Single())
        Assert.Equal("True", Q("SELECT Visible FROM tblColumns WHERE ViewID=1 AND ColumnName='TrainingName'"))
    End Sub

    <Fact>
    Public Sub ResizeAndReorderByDragging_Kept()
        Rows()
        ' 1-DisplayIndex swaps the first two columns, 0 becoming 1 and 1 becoming 0, so
        ' EmployeeEmail starts at index 0.
        D.ExecuteNonQuery("UPDATE tblColumns SET DisplayIndex=1-DisplayIndex WHERE ViewID=0 AND DisplayIndex<2")
        P.Start()
        Assert.Equal("True 0 150 | -1 0 150", Layout(0, "EmployeeEmail"))
        Modal.Answer(Sub()
                         ' Width and DisplayIndex are set directly on the columns, as a drag
                         ' leaves them.
                         Grid().Columns("EmployeeNotes").Width = 222
                         Grid().Columns("EmployeeEmail").DisplayIndex = 1
                     End Sub)
        ' Moving a column also writes its DisplayIndex to tblFields, not only to tblColumns.
        Assert.Equal("1", Q("SELECT DisplayIndex FROM tblFields WHERE ColumnName='EmployeeEmail'"))
        Press(P.Main.EmployeeView1.btnRefresh)
        ' After a refresh the new layout comes back from storage: Notes 222 wide at 2, Email at 1
        ' and Name back at 0.
        Assert.Equal("True 2 222 | -1 2 222", Layout(0, "EmployeeNotes"))
        Assert.Equal("True 1 150 | -1 1 150", Layout(0, "EmployeeEmail"))
        Assert.Equal(0, Grid().Columns("EmployeeName").DisplayIndex)
    End Sub

    <Fact>
    Public Sub ResetWidths()
        Rows()
        P.Start()
        D.ExecuteNonQuery("UPDATE tblColumns SET Visible=0 WHERE ViewID=0 AND ColumnName='InActive'")
        Press(P.Main.EmployeeView1.btnRefresh)
        ' The expected width is a third of the grid, at least 75; a 600-pixel grid gives 200 and a
        ' 180-pixel one gives 75.
        Dim w = Math.Max(75, CInt(Grid().Width / 3))
        Press(P.Main.EmployeeView1.btnResetColWidth)
        ' DISTINCT shows one stored width for all the view's columns, the hidden InActive
        ' included, while the grid check covers only the three visible ones.
        Assert.Equal(w.ToString(), Q("SELECT group_concat(DISTINCT Width) FROM tblColumns WHERE ViewID=0"))
        Assert.Equal({w, w, w}, Grid().Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Width))
    End Sub

    <Fact>
    Public Sub ResetOrder()
        Rows()
        ' 3-DefaultDisplayIndex reverses the four columns, so EmployeeName's default 0 becomes 3.
        D.ExecuteNonQuery("UPDATE tblColumns SET DisplayIndex=3-DefaultDisplayIndex WHERE ViewID=0")
        P.Start()
        Assert.Equal(3, Grid().Columns("EmployeeName").DisplayIndex)
        Press(P.Main.EmployeeView1.btnResetColOrder)
        ' Reset puts every stored DisplayIndex back to its default, and the grid follows.
        Assert.Equal("0", Q("SELECT COUNT(*) FROM tblColumns WHERE ViewID=0 AND DisplayIndex<>DefaultDisplayIndex"))
        Assert.Equal({"EmployeeName", "EmployeeEmail", "EmployeeNotes", "InActive"},
                     Grid().Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name))
    End Sub

    <Fact>
    Public Sub ConfigureColumns_UpDownWidthVisible_ResetAll331_LastVisible332()
        Rows()
        P.Start()
        Dim movedWidth As String = Nothing
        Dim edit As Action(Of Form) =
            Sub(f)
                Dim c = CType(f, frmConfigureColumns)
                ' From the default order Name, Email, Notes, InActive: moving index 1 up gives
                ' Email, Name, Notes, InActive, then moving index 2 down gives Email, Name,
                ' InActive, Notes.
                c.listBoxFields.SelectedIndex = 1
                c.btnMoveFieldUp.PerformClick()
                c.listBoxFields.SelectedIndex = 2
                c.btnMoveFieldDown.PerformClick()
                ' Read while Notes is selected, so the width box shows Notes' 200.
                movedWidth = c.txtWidth.Text
                c.listBoxFields.SelectedIndex = 0
                c.txtWidth.Text = "123"
                ' The width is taken when the box loses focus, so that event is raised by hand
                ' after typing 123 for Email.
                Raise(c.txtWidth, "OnLostFocus", EventArgs.Empty)
                c.listBoxFields.SelectedIndex = 3
                ' Index 3 is now Notes, and clicking the box hides it.
                Raise(c.cbVisible, "OnClick", EventArgs.Empty)
                c.btnOK.PerformClick()
            End Sub
        Assert.Single(P.Click("mnuConfigureColumns", edit))
        Assert.Equal("200", movedWidth)
        Assert.Equal("True 0 123 | -1 0 123", Layout(0, "EmployeeEmail"))
        Assert.Equal("True 1 150 | -1 1 150", Layout(0, "EmployeeName"))
        Assert.Equal("True 2 60 | -1 2 60", Layout(0, "InActive"))
        Assert.Equal("False 3 200 | 0 3 200", Layout(0, "EmployeeNotes"))

        Dim reset As Action(Of Form) =
            Sub(f)
                Dim c = CType(f, frmConfigureColumns)
                ' Reset all asks first with message 000331, answered Yes; the loop then unchecks
                ' each of the four, and the last is refused with message 000332 and stays visible.
                c.btnResetAll.PerformClick()
                For i = 0 To 3
                    c.listBoxFields.SelectedIndex = i
                    Raise(c.cbVisible, "OnClick", EventArgs.Empty)
                Next
                c.btnOK.PerformClick()
            End Sub
        Dim seen = P.Click("mnuConfigureColumns", reset, DialogResult.Yes, DialogResult.OK)
        Assert.Contains(Text("000331"), seen(1))
        Assert.Contains(Text("000332"), seen(2))
        Assert.Equal(3, seen.Count)
        ' Reset widths are a quarter of the panel's width, and the order is back to default with
        ' only InActive visible.
        Dim w = CInt(P.Main.pnlWS.Width / 4)
        Assert.Equal(String.Format("0 0 {0} | 0 1 {0} | 0 2 {0} | -1 3 {0}", w),
                     Q("SELECT group_concat(Visible || ' ' || DisplayIndex || ' ' || Width, ' | ') FROM (SELECT * FROM tblColumns WHERE ViewID=0 ORDER BY DisplayIndex)"))
        Assert.Equal({"InActive"}, Grid().Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name))
    End Sub

End Class
