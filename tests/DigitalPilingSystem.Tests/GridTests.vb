' The Infragistics grid and explorer bar as the program's list forms use them, driven as the user drives them:
' frmWelderListSearch shows the welders, keeps WelderID hidden, gives the row's cells, saves an edited cell and
' adds a row from its bar. Needs a display (xvfb-run) and the test database.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

<Collection("StandInDb")>
Public Class GridTests

    Private Shared Function OpenWelderList(ByRef idA As Guid, ByRef idB As Guid) As frmWelderListSearch
        idA = Guid.NewGuid() : idB = Guid.NewGuid()
        For Each id In {idA, idB}
            StandInDb.Exec(g_strConnectionString, "INSERT INTO [mWelder] ([WelderID], [WelderName]) VALUES (@ID, @Name)",
                           New SqlParameter("@ID", id), New SqlParameter("@Name", If(id = idA, "Grid Welder A ", "Grid Welder B ") & id.ToString("N")))
        Next
        Dim frm As New frmWelderListSearch(Nothing)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub WelderList_ShowsTheTableRows_WithWelderIDHidden()
        Dim idA, idB As Guid
        Using frm = OpenWelderList(idA, idB)
            Dim view = UserActions.ViewOf(frm.gridView)
            Dim names = view.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("WelderName").FormattedValue)).ToList()
            Assert.Contains("Grid Welder A " & idA.ToString("N"), names)
            Assert.Contains("Grid Welder B " & idB.ToString("N"), names)
            Assert.False(view.Columns("WelderID").Visible)
            Assert.True(view.Columns("WelderName").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub WelderList_ClickedRowGivesItsCells()
        Dim idA, idB As Guid
        Using frm = OpenWelderList(idA, idB)
            UserActions.ClickCell(frm.gridView, "WelderName", "Grid Welder B " & idB.ToString("N"))
            Assert.Equal(idB, frm.gridView.ActiveRow.Cells("WelderID").Value)
        End Using
    End Sub

    <Fact>
    Public Sub WelderList_EditedCellRaisesAfterCellUpdate_WhichSavesIt()
        Dim idA, idB As Guid
        Using frm = OpenWelderList(idA, idB)
            Dim updated As New List(Of String)
            AddHandler frm.gridView.AfterCellUpdate, Sub(s, e) updated.Add(e.Cell.Column.Key)
            UserActions.ClickCell(frm.gridView, "WelderName", "Grid Welder A " & idA.ToString("N"))
            UserActions.TypeIntoActiveCell(frm.gridView, "Renamed Welder")
            Assert.Equal({"WelderName"}, updated.ToArray())
            Assert.Equal("Renamed Welder", StandInDb.Scalar("SELECT [WelderName] FROM [mWelder] WHERE [WelderID] = @ID", New SqlParameter("@ID", idA)))
        End Using
    End Sub

    <Fact>
    Public Sub WelderList_BarItemNewRow_ReachesItemClick()
        Dim idA, idB As Guid
        Using frm = OpenWelderList(idA, idB)
            Dim before = frm.gridView.Rows.Count
            StandInDb.BarButton(frm.UltraExplorerBar1, "New Row").PerformClick()
            Assert.Equal(before + 1, frm.gridView.Rows.Count)
            ' The handler gives the new row its key; AfterCellUpdate then saves it.
            Dim newID = CType(frm.gridView.ActiveRow.Cells("WelderID").Value, Guid)
            Assert.Equal(1, CInt(StandInDb.Scalar("SELECT COUNT(*) FROM [mWelder] WHERE [WelderID] = @ID", New SqlParameter("@ID", newID))))
        End Using
    End Sub

End Class

''' <summary>What the user does in a test: clicks a grid cell, types into it, and answers the dialogs a click
''' opens (a file name typed into the save dialog, OK on a message box).</summary>
Friend Module UserActions

    Function ViewOf(grid As UltraGrid) As DataGridView
        Return grid.Controls.OfType(Of DataGridView)().Single()
    End Function

    Sub ClickCell(grid As UltraGrid, column As String, text As String)
        Dim view = ViewOf(grid)
        Dim row = view.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(column).FormattedValue) = text)
        view.CurrentCell = row.Cells(column)
        Application.DoEvents()
    End Sub

    Sub TypeIntoActiveCell(grid As UltraGrid, text As String)
        Dim view = ViewOf(grid)
        view.BeginEdit(True)
        view.EditingControl.Text = text
        view.EndEdit()
        Application.DoEvents()
    End Sub

    Function All(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ''' <summary>Until disposed, answers each dialog that opens: types fileName into a save dialog and presses
    ''' Save, presses OK (or Yes) on a message box.</summary>
    Function AnswerDialogs(fileName As String) As IDisposable
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each frm In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                       Dim buttons = All(frm).OfType(Of Button)().ToList()
                                       Dim save = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                                       Dim name = All(frm).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                       If save IsNot Nothing AndAlso name IsNot Nothing Then
                                           name.Text = fileName
                                           save.PerformClick()
                                       Else
                                           Dim ok = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "Yes")
                                           If ok IsNot Nothing Then ok.PerformClick()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

End Module
