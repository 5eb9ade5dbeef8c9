Public Class StoreTests

    Private Shared Function Grid(form As Store) As DataGridView
        Return CType(form.Controls("DataGridView1"), DataGridView)
    End Function

    <Fact>
    Public Sub AnEmptyListShowsTheSampleStore()
        Using form As New Store
            form.Show()
            Dim rows = Grid(form).Rows
            Assert.Equal(2, rows.Count)
            Assert.Equal({"Storetest", "https://storefront.mycompany.com", "/Citrix/Store", "True", "sample line"},
                         rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))
            Assert.True(rows(1).IsNewRow)
        End Using
    End Sub
End Class
