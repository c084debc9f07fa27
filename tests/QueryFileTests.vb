Imports System.IO
' Job 13: saved queries in ValroNex_Read_<table>.txt and ValroNex_Upd_<table>.txt.
Public Class QueryFileTests
    <Fact>
    Public Sub LeavingBoxesSavesNewQueries()
        Using form As Form1 = Start(MakeDb("queries"))
            Open(form, "items")
            form._CbBx_Read.Text = "Select name From items"
            ' Leaving a query box after a table is open appends its text to that table's Read or
            ' Upd file, and creates the file if needed.
            Leave(form, form._CbBx_Read)
            form._CbBx_Execute.Text = "Delete From items"
            Leave(form, form._CbBx_Execute)
            Assert.Equal({"Select name From items"}, ReadFile("ValroNex_Read_items.txt"))
            Assert.Equal({"Delete From items"}, ReadFile("ValroNex_Upd_items.txt"))
            form._CbBx_Read.Text = "Select 'ｶﾅ' From items"
            Leave(form, form._CbBx_Read)
            ' Leaving twice with the same text still saves one copy, so a query already in the
            ' file is not appended again. The half-width kana survive the code-page round trip.
            Leave(form, form._CbBx_Read)
            Assert.Equal({"Select name From items", "Select 'ｶﾅ' From items"}, ReadFile("ValroNex_Read_items.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub QueryFilesAreReloadedAndSeeded()
        Using form As Form1 = Start(MakeDb("queries"))
            Open(form, "items")
            ' The blank line is skipped on reread, and the first entry becomes the box text.
            WriteFile("ValroNex_Read_items.txt", "Select id From items", "", "Select qty From items")
            WriteFile("ValroNex_Upd_items.txt", "Delete From items")
            form._MI_ReReadCon.PerformClick()
            form._MI_ReReadUpd.PerformClick()
            Assert.Equal({"Select id From items", "Select qty From items"}, form._CbBx_Read.Items.Cast(Of String)())
            Assert.Equal("Select id From items", form._CbBx_Read.Text)
            Assert.Equal("Delete From items", form._CbBx_Execute.Text)
            File.Delete(Path.Combine(Dir, "ValroNex_Upd_items.txt"))
            ' With the Upd file gone, the reread leaves the execute list empty.
            form._MI_ReReadUpd.PerformClick()
            Assert.Equal(0, form._CbBx_Execute.Items.Count)
            form._CbBx_Execute.Text = "Update items Set qty = 0"
            form._MI_EditUpd.PerformClick()
            form._MI_EditCon.PerformClick()
            Assert.Equal({"Update items Set qty = 0"}, ReadFile("ValroNex_Upd_items.txt"))
            ' The edit item writes the current execute text when the Upd file is missing. The Read
            ' file already exists, and it keeps its three written lines, the blank one included.
            Assert.Equal(3, ReadFile("ValroNex_Read_items.txt").Length)
        End Using
    End Sub
End Class
