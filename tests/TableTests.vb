' Jobs 4, 5, 6, 7, 10, 11, 12, 16 and 17: tabs, reading, executing, committing and the buttons
' around the grid.
Public Class TableTests
    <Fact>
    Public Sub OpeningTableGivesItsOwnTab()
        Dim db As String = MakeDb("tabs")
        Using form As Form1 = Start(db)
            ' These files are written after Start, because Start deletes every ValroNex*.txt. That
            ' way they are still there when other is opened.
            WriteFile("ValroNex_Read_other.txt", "Select v From other", "Select * From other")
            WriteFile("ValroNex_Upd_other.txt", "Delete From other")
            Dim items As DataGridView = Open(form, "items")
            Assert.Equal({"items"}, From t As TabPage In form._TC.TabPages Select t.Text)
            Assert.Equal({"id", "name", "qty"}, From r As DataGridViewRow In form._DGV_Fld.Rows Select CStr(r.Cells("name").Value))
            ' Opening items gives a tab named for the table, a field list of its columns in order,
            ' and a default "Select *" read whose result fills the grid.
            Assert.Equal("Select * From items", form._CbBx_Read.Text)
            Assert.Equal("abc,ＡＢＣ,ｶﾀｶﾅ", Names(items))
            Dim other As DataGridView = Open(form, "other")
            Assert.Equal(2, form._TC.TabCount)
            ' The read box lists the file's queries in order. Its first entry selects only v and
            ' is the one run, hence the single column. The execute box shows the Upd file's first
            ' line.
            Assert.Equal({"Select v From other", "Select * From other"}, form._CbBx_Read.Items.Cast(Of String)())
            Assert.Equal("Delete From other", form._CbBx_Execute.Text)
            Assert.Equal(1, other.ColumnCount)
            Exec(db, "Delete From items")
            ' The rows were deleted in the database, yet reopening items returns the same grid
            ' with its old rows. So reopening an open table only switches to its tab and does not
            ' read again.
            Assert.Same(items, Open(form, "items"))
            Assert.Equal("abc,ＡＢＣ,ｶﾀｶﾅ", Names(items))
        End Using
    End Sub

    <Fact>
    Public Sub ReadingAndCommittingGridEdits()
        Dim db As String = MakeDb("commit")
        Using form As Form1 = Start(db)
            Dim grid As DataGridView = Open(form, "items")
            Exec(db, "Insert Into items(name, qty) Values('new', 4)")
            ' Read picks up the row inserted from outside, reports 4 rows and enables the execute,
            ' update and scroll buttons.
            form._B_Read.PerformClick()
            Assert.Equal("4行読込みました", form._StsMsg.Text)
            Assert.True(form._B_Execute.Enabled AndAlso form._B_Update.Enabled AndAlso form._B_TopRow.Enabled AndAlso form._B_BtmRow.Enabled)
            grid.Rows(0).Cells("name").Value = "changed"
            ' Passing Nothing for id lets SQLite assign the key, and row 1 (ＡＢＣ) is deleted. The
            ' commit reports 3 changes (edit, add, delete) and rereads 4 rows: 4 + 1 − 1.
            CType(grid.DataSource, DataTable).Rows.Add(Nothing, "added", 5)
            CType(grid.DataSource, DataTable).Rows(1).Delete()
            form._B_Update.PerformClick()
            Assert.Equal("3行処理し4行読込みました", form._StsMsg.Text)
            Assert.Equal("changed,ｶﾀｶﾅ,new,added", Exec(db, "Select group_concat(name) From (Select name From items Order By id)"))
            Open(form, "v_items")
            Assert.True(form._B_Execute.Enabled)
            ' v_items is a view, so update is disabled while execute stays on. Back on items, a
            ' commit still writes to items rather than to the view opened last.
            Assert.False(form._B_Update.Enabled)
            Open(form, "items")
            Assert.True(form._B_Update.Enabled)
            grid.Rows(0).Cells("name").Value = "switched"
            form._B_Update.PerformClick()
            Assert.Equal("switched", Exec(db, "Select name From items Where id = 1"))
            Open(form, "v_items")
            Assert.False(form._B_Update.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub FailedCommitShowsErrorAndKeepsEdits()
        Dim db As String = MakeDb("rollback")
        ' The unique index makes qty 2 on the third row clash with ＡＢＣ, so the commit fails with
        ' SQLite's UNIQUE message. The database keeps abc for id 1 while the grid keeps both
        ' edits.
        Exec(db, "Create Unique Index u On items(qty)")
        Using form As Form1 = Start(db)
            Dim grid As DataGridView = Open(form, "items")
            grid.Rows(0).Cells("name").Value = "changed"
            grid.Rows(2).Cells("qty").Value = 2
            form._B_Update.PerformClick()
            Assert.Contains("UNIQUE", form._StsMsg.Text)
            Assert.Equal("changed,ＡＢＣ,ｶﾀｶﾅ", Names(grid))
            Assert.Equal("abc", Exec(db, "Select name From items Where id = 1"))
            grid.Rows(2).Cells("qty").Value = 5
            ' With the clash removed, the pending edits commit: 2 changes, then 3 rows reread.
            form._B_Update.PerformClick()
            Assert.Equal("2行処理し3行読込みました", form._StsMsg.Text)
            Assert.Equal("changed", Exec(db, "Select name From items Where id = 1"))
            ' A commit that fails on a bad select (left by a failed 実行) holds no lock.
            form._CbBx_Execute.Text = "Updat items"
            form._B_Execute.PerformClick()
            form._B_Update.PerformClick()
            Assert.Contains("syntax error", form._StsMsg.Text)
            ' This write runs on a separate connection and succeeds only because the failed commit
            ' left no write transaction open.
            Exec(db, "Update items Set qty = qty")
            ' Read restores a valid select, so the next edit commits: 1 change, 3 rows.
            form._B_Read.PerformClick()
            grid.Rows(0).Cells("name").Value = "again"
            form._B_Update.PerformClick()
            Assert.Equal("1行処理し3行読込みました", form._StsMsg.Text)
            Assert.Equal("again", Exec(db, "Select name From items Where id = 1"))
        End Using
    End Sub

    <Fact>
    Public Sub ReadWithoutKeyAfterConnectKeepsCommitOff()
        Using form As Form1 = Start(MakeDb("nokey"))
            Open(form, "items")
            form._B_Connect.PerformClick()
            form._CbBx_Read.Text = "Select name From items Where qty > 1"
            form._B_Read.PerformClick()
            Assert.Equal("2行読込みました", form._StsMsg.Text)
            ' The read selects name only, without the key column, so update stays off. Switching
            ' to other and back to this tab does not turn it on again.
            Assert.False(form._B_Update.Enabled)
            Open(form, "other")
            form._TC.SelectedIndex = 0
            Assert.False(form._B_Update.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExecutingUpdateSql()
        Dim db As String = MakeDb("execute")
        Using form As Form1 = Start(db)
            Dim grid As DataGridView = Open(form, "items")
            ' qty values 2 and 3 become 20 and 30 while 1 stays, so 2 rows are reported and the
            ' sum is 51. The grid is reread and shows 30 on its third row.
            form._CbBx_Execute.Text = "Update items Set qty = qty * 10 Where qty > 1"
            form._B_Execute.PerformClick()
            Assert.Equal("2行処理されました", form._StsMsg.Text)
            Assert.Equal(51L, Exec(db, "Select Sum(qty) From items"))
            Assert.Equal("30", CStr(grid.Rows(2).Cells("qty").Value))
            form._CbBx_Execute.Text = "Updat items"
            form._B_Execute.PerformClick()
            ' A misspelled statement puts SQLite's error text in the status bar instead of
            ' throwing.
            Assert.Contains("syntax error", form._StsMsg.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VacuumFoldAndScrolling()
        Dim db As String = MakeDb("buttons")
        ' This adds 200 rows named row1 to row200 through a recursive query, so items has 203.
        ' Copying into a table and dropping it leaves free pages, which vacuum must reclaim.
        Exec(db, "Insert Into items(name) With Recursive n(i) As (Select 1 Union All Select i + 1 From n Where i < 200) Select 'row' || i From n;" &
             "Create Table big As Select * From items; Drop Table big")
        Using form As Form1 = Start(db)
            Assert.NotEqual(0L, Exec(db, "PRAGMA freelist_count"))
            form._B_Vacu.PerformClick()
            Assert.Equal("データベースを圧縮しました", form._StsMsg.Text)
            Assert.Equal(0L, Exec(db, "PRAGMA freelist_count"))
            form._B_Fold.PerformClick()
            ' The fold button toggles whether the first panel of _SC2 is collapsed.
            Assert.True(form._SC2.Panel1Collapsed)
            form._B_Fold.PerformClick()
            Assert.False(form._SC2.Panel1Collapsed)
            Dim grid As DataGridView = Open(form, "items")
            form._B_BtmRow.PerformClick()
            ' With 203 rows, the bottom button scrolls past row 100, and the top button returns to
            ' row 0.
            Assert.True(grid.FirstDisplayedScrollingRowIndex > 100)
            form._B_TopRow.PerformClick()
            Assert.Equal(0, grid.FirstDisplayedScrollingRowIndex)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingAndSelectingTabs()
        Using form As Form1 = Start(MakeDb("tabs"))
            Open(form, "items")
            form._CMSTab.Show(form._TC, Drawing.Point.Empty)
            ' With a single tab open, the context menu's close item is disabled. With two tabs it
            ' is enabled.
            Assert.False(form._MI_CloseTab.Enabled)
            form._CMSTab.Close()
            Open(form, "other")
            form._TC.SelectedIndex = 0
            ' Selecting a tab also selects its table in the list.
            Assert.Equal("items", form._LB_Tbl.SelectedItem)
            Using bmp As New Drawing.Bitmap(form._TC.Width, form._TC.Height)
                form._TC.DrawToBitmap(bmp, New Drawing.Rectangle(Drawing.Point.Empty, bmp.Size))
                Dim tab As Drawing.Rectangle = form._TC.GetTabRect(0)
                ' The tab control is rendered to a bitmap, and the test checks that a pixel just
                ' inside the lower left of the selected first tab has the exact ARGB color given.
                Assert.Equal(Drawing.Color.FromArgb(192, 255, 255).ToArgb, bmp.GetPixel(tab.X + 1, tab.Bottom - 2).ToArgb)
            End Using
            form._CMSTab.Show(form._TC, Drawing.Point.Empty)
            Assert.True(form._MI_CloseTab.Enabled)
            form._MI_CloseTab.PerformClick()
            form._CMSTab.Close()
            Assert.Equal({"other"}, From t As TabPage In form._TC.TabPages Select t.Text)
            Open(form, "other")
            Open(form, "items")
            ' Closing the selected items tab leaves only other. Opening items again creates a
            ' fresh tab, for two in all.
            Assert.Equal(2, form._TC.TabCount)
        End Using
    End Sub
End Class
