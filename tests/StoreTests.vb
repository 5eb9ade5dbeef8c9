''' <summary>
''' Drives the Store form through its grid and buttons as a user would, checking the ten-store
''' limit, the confirmation before Clear and the row checks Close makes. Each test shows a fresh
''' form and reaches its grid and buttons by control name. It fakes user edits by adding rows in
''' code and then raising the grid's user events through reflection. Message boxes opened by a click
''' are answered by Answering, which records their texts for the asserts.
''' </summary>
Public Class StoreTests

    ' Answers each message box that the action shows with the button named, and returns the texts shown.
    Private Shared Function Answering(answer As String, action As Action) As List(Of String)
        Dim texts As New List(Of String)
        ' This is a forms timer, so it ticks on the UI thread. It still fires while the action
        ' waits in a modal message box, because the modal loop keeps pumping messages.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' Snapshot the open forms first, since clicking a button closes the box and
                ' changes the collection during the loop.
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                    ' Only a form whose type has the private field msgbox_text counts as a message
                    ' box, so the Store form is skipped. If the box has no button with the
                    ' answer's text, First throws inside Tick.
                    Dim text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text IsNot Nothing AndAlso box.Visible Then
                        texts.Add(text.GetValue(box))
                        box.Controls.OfType(Of Button).First(Function(b) b.Text = answer).PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            ' Disposing stops the timer, so it cannot answer boxes opened after this call.
            timer.Dispose()
        End Try
        Return texts
    End Function

    ' Raises the grid's own event (UserAddedRow, UserDeletedRow) to its handlers, with the rows as .NET
    ' has them then. Mono's OnUserAddedRow would also leave the grid editing a new row (shared/NOTES.md).
    Private Shared Sub Raise(grid As DataGridView, name As String, row As DataGridViewRow)
        ' The name picks the grid's static key for the event, for example "UserAddedRow" gives the
        ' field UserAddedRowEvent. If no handler is attached, the lookup yields Nothing and the
        ' invoke fails.
        Dim key = GetType(DataGridView).GetField(name & "Event", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim events = CType(GetType(Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(grid), EventHandlerList)
        events(key).DynamicInvoke(grid, New DataGridViewRowEventArgs(row))
    End Sub

    ' The user types stores into the blank line until the list holds the count given.
    Private Shared Sub TypeStores(grid As DataGridView, count As Integer)
        ' RowCount includes the blank line. From the sample line plus the blank line (2 rows),
        ' count 9 adds Store2 to Store9, giving 10 rows.
        For i = grid.RowCount To count
            grid.Rows.Add("Store" & i, "https://sf" & i & ".example.org", "/Citrix/Store" & i)
            Raise(grid, "UserAddedRow", grid.Rows(grid.RowCount - 1))
        Next
    End Sub

    Private Shared Function Grid(form As Store) As DataGridView
        Return CType(form.Controls("DataGridView1"), DataGridView)
    End Function

    Private Shared Sub Click(form As Store, name As String)
        CType(form.Controls(name), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub AnEmptyListShowsTheSampleStore()
        Using form As New Store
            form.Show()
            Dim rows = Grid(form).Rows
            ' Two rows: the sample line and the blank new row.
            Assert.Equal(2, rows.Count)
            Assert.Equal({"Storetest", "https://storefront.mycompany.com", "/Citrix/Store", "True", "sample line"},
                         rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))
            Assert.True(rows(1).IsNewRow)
        End Using
    End Sub

    <Fact>
    Public Sub AddingStopsAtTenStoresAndResumesAfterADelete()
        Using form As New Store
            form.Show()
            Dim stores = Grid(form)
            TypeStores(stores, 9)
            Assert.True(stores.AllowUserToAddRows)
            Assert.Equal(10, stores.RowCount)

            TypeStores(stores, 10)
            ' The tenth store turns adding off and drops the blank line, so the count stays 10
            ' with every row a store.
            Assert.False(stores.AllowUserToAddRows)
            Assert.Equal(10, stores.RowCount)

            Dim deleted = stores.Rows(0)
            stores.Rows.Remove(deleted)
            ' Deleting a store frees room, so the handler turns adding back on and the blank line
            ' returns as the tenth row.
            Raise(stores, "UserDeletedRow", deleted)
            Assert.True(stores.AllowUserToAddRows)
            Assert.True(stores.Rows(9).IsNewRow)
        End Using
    End Sub

    <Fact>
    Public Sub ClearAsksFirst()
        Using form As New Store
            form.Show()
            Dim stores = Grid(form)
            TypeStores(stores, 10)
            ' Button1 is Clear; answering No leaves all ten stores.
            Assert.Equal({"Are you sure ?"}, Answering("No", Sub() Click(form, "Button1")))
            Assert.Equal(10, stores.RowCount)

            ' From ten stores, where adding is off, Clear brings the blank line back.
            Answering("Yes", Sub() Click(form, "Button1"))
            Assert.Equal(1, stores.RowCount)
            Assert.True(stores.Rows(0).IsNewRow)
        End Using
    End Sub

    <Fact>
    Public Sub CloseStopsAtTheFirstFailingRow()
        Using form As New Store
            form.Show()
            Dim stores = Grid(form)
            stores.Rows.Add("", "sf.example.org", "Citrix/HR")
            Assert.Equal({"Store name matching the StoreFront store name is required" & vbCrLf & "in line 2",
                          "FQDN with http or https prefix is required in line 2"},
                         Answering("OK", Sub() Click(form, "Button2")))
            ' The path typed without a slash has been given a leading one.
            Assert.Equal("/Citrix/HR", stores.Rows(1).Cells(2).Value)
            Assert.True(stores.Rows(1).Selected)

            ' SetValues fills only the first two cells and keeps the corrected path.
            stores.Rows(1).SetValues("HR", "https://sf.example.org")
            stores.Rows.Add("Sales", "http://sales.example.org")
            Assert.Equal({"IIS path is required in line 3"}, Answering("OK", Sub() Click(form, "Button2")))
            Assert.True(stores.Rows(2).Selected)
            Assert.True(form.Visible)

            ' .NET's grid holds DBNull in a cleared cell, and comparing it with "" throws: Close reports it and stays open.
            stores.Rows(2).SetValues(DBNull.Value, "http://sales.example.org", "/Citrix/Sales")
            ' Only the number of messages is checked here, not their text.
            Assert.Single(Answering("OK", Sub() Click(form, "Button2")))
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CloseClosesWhenEveryRowIsValid()
        Using form As New Store
            form.Show()
            Grid(form).Rows.Add("Sales", "http://sales.example.org", "/Citrix/Sales")
            ' No box is shown, and the closed form is disposed.
            Assert.Empty(Answering("OK", Sub() Click(form, "Button2")))
            Assert.True(form.IsDisposed)
        End Using
    End Sub
End Class
