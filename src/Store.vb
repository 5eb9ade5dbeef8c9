''' <summary>
''' Edits a grid of up to ten store rows, each holding a name, an http or https address, a path and
''' two further cells. The add and delete handlers switch row appending on or off, and loading seeds
''' one sample row into an empty grid. One button clears the grid after a confirmation. The other
''' checks every row, adds a missing leading slash to paths, and closes the form only when all rows
''' pass.
''' </summary>
Public NotInheritable Class Store

    Private Sub DataGridView1_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DataGridView1.UserAddedRow
        ' RowCount counts the blank placeholder row while appending is on, so ten data rows plus
        ' the placeholder give 11 and appending is turned off.
        DataGridView1.AllowUserToAddRows = (DataGridView1.RowCount <= 10)
    End Sub

    Private Sub DataGridView1_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        DataGridView1.AllowUserToAddRows = (DataGridView1.RowCount <= 10)  ' one blank line is added automatically
    End Sub

    Private Sub Store_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A count of 1 or less means the grid holds at most the placeholder, with no data rows.
        If DataGridView1.RowCount <= 1 Then
            DataGridView1.Rows.Add("Storetest", "https://storefront.mycompany.com", "/Citrix/Store", CStr(True), "sample line")
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If MsgBox("Are you sure ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Citrix Receiver CmdLine GUI") = MsgBoxResult.Yes Then
            DataGridView1.Rows.Clear()
            ' Turning appending back on is needed because a full grid may have switched it off.
            DataGridView1.AllowUserToAddRows = True
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim counter As Integer
        Try
            counter = 0
            For Each row As DataGridViewRow In DataGridView1.Rows
                If Not row.IsNewRow Then
                    counter += 1
                    Dim errflag As Boolean = False

                    If row.Cells(0).Value = "" Then
                        MsgBox("Store name matching the StoreFront store name is required" & vbCrLf & "in line " & counter, MsgBoxStyle.Critical, "Citrix Receiver CmdLine GUI")
                        errflag = True
                    End If
                    If row.Cells(1).Value = "" OrElse (Not row.Cells(1).Value.ToString.StartsWith("http://") And Not (row.Cells(1).Value.ToString.StartsWith("https://"))) Then
                        MsgBox("FQDN with http or https prefix is required in line " & counter, MsgBoxStyle.Critical, "Citrix Receiver CmdLine GUI")
                        errflag = True
                    End If
                    If row.Cells(2).Value = "" Then
                        MsgBox("IIS path is required in line " & counter, MsgBoxStyle.Critical, "Citrix Receiver CmdLine GUI")
                        errflag = True
                    End If
                    ' The slash is added even when other cells fail, so "Store/Web" becomes
                    ' "/Store/Web".
                    If row.Cells(2).Value <> "" AndAlso Not row.Cells(2).Value.ToString.StartsWith("/") Then
                        row.Cells(2).Value = "/" & row.Cells(2).Value
                    End If
                    ' Checking stops at the first failing row, which is selected while the form
                    ' stays open.
                    If errflag Then
                        DataGridView1.Rows(row.Index).Selected = True
                        Exit Sub
                    End If
                End If

            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Citrix Receiver CmdLine GUI")
            Exit Sub
        End Try
        ' Reached only when no row failed and no exception occurred.
        Close()
    End Sub
End Class
