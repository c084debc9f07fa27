Imports System.IO
' Jobs 1, 2, 3 and 15: starting, remembering and choosing a database.
Public Class DatabaseTests
    Private Shared Function Tables(ByVal form As Form1) As String()
        Return form._LB_Tbl.Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>
    ''' Start writes the path into ValroNex.txt before the form is built, so the form has to open
    ''' that remembered file by itself. It lists the file's tables and its view in the order items,
    ''' other, v_items, and the vacuum button becomes usable once connected.
    ''' </summary>
    <Fact>
    Public Sub StartOpensRememberedDatabase()
        Dim db As String = MakeDb("start")
        Using form As Form1 = Start(db)
            Assert.StartsWith("ValroNex Ver ", form.Text)
            Assert.Equal({"items", "other", "v_items"}, Tables(form))
            Assert.True(form._B_Vacu.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' db2 wins over the remembered file in both runs: first with ValroNex.txt naming db, then with
    ''' no ValroNex.txt at all, since Start given Nothing writes none. Each time the database box
    ''' holds db2 as its only entry.
    ''' </summary>
    <Fact>
    Public Sub StartPrefersArgumentWithOrWithoutSettingsFile()
        Dim db As String = MakeDb("start"), db2 As String = MakeDb("arg")
        Exec(db2, "Create Table extra(x)")
        WriteFile("ValroNex_DB.txt", db2)
        Using form As Form1 = Start(db, db2)
            Assert.Contains("extra", Tables(form))
            Assert.Equal({db2}, form._CbBx_DB.Items.Cast(Of String)())
        End Using
        Using form As Form1 = Start(Nothing, db2)
            Assert.Contains("extra", Tables(form))
            Assert.Equal({db2}, form._CbBx_DB.Items.Cast(Of String)())
        End Using
    End Sub

    ''' <summary>
    ''' This form is not disposed by Using, because closing it is the step under test. The box text
    ''' is saved as the only line of ValroNex.txt even when it names no real file.
    ''' </summary>
    <Fact>
    Public Sub ClosingRemembersDatabaseBox()
        Dim form As Form1 = Start(MakeDb("start"))
        form._CbBx_DB.Text = "remembered.sqlite"
        form.Close()
        Assert.Equal({"remembered.sqlite"}, ReadFile("ValroNex.txt"))
    End Sub

    <Fact>
    Public Sub ChoosingDatabaseListsItsTables()
        Dim db As String = MakeDb("start"), db2 As String = MakeDb("chosen")
        Exec(db2, "Create Table extra(x)")
        Using form As Form1 = Start(db)
            form._CbBx_DB.Text = db2
            ' Leave moves the focus into the box and out again, which makes the form open the
            ' typed path and append it to ValroNex_DB.txt after the starting db.
            Leave(form, form._CbBx_DB)
            Assert.Contains("extra", Tables(form))
            Assert.Equal({db, db2}, ReadFile("ValroNex_DB.txt"))
            ' A path that does not exist is ignored: db2's tables stay listed and the list file
            ' gains no line.
            form._CbBx_DB.Text = db2 & ".missing"
            Leave(form, form._CbBx_DB)
            Assert.Contains("extra", Tables(form))
            Assert.Equal({db, db2}, ReadFile("ValroNex_DB.txt"))
            ' Selecting db in the box does not reconnect by itself, and the connect button does,
            ' so extra drops out of the table list.
            form._CbBx_DB.SelectedItem = db
            form._B_Connect.PerformClick()
            Assert.DoesNotContain("extra", Tables(form))
            Dim drop As New DataObject(DataFormats.FileDrop, New String() {db2})
            ' The drop handler is private, so it is invoked by reflection with a FileDrop payload
            ' naming db2. The drop both fills the box and connects.
            form.GetType().GetMethod("_CbBx_DB_DragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(
                form, {form._CbBx_DB, New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
            Assert.Contains("extra", Tables(form))
            Assert.Equal(db2, form._CbBx_DB.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DatabaseListFileIsSeededAndReloaded()
        Dim db As String = MakeDb("start"), db2 As String = MakeDb("listed")
        Exec(db2, "Create Table extra(x)")
        Using form As Form1 = Start(db)
            ' With the list file deleted, the edit item recreates it holding only the current
            ' database.
            File.Delete(Path.Combine(Dir, "ValroNex_DB.txt"))
            form._MI_EditDB.PerformClick()
            Assert.Equal({db}, ReadFile("ValroNex_DB.txt"))
            ' The blank line checks that rereading skips empty lines. The box then lists db2 and
            ' db in file order but keeps db chosen. The reread also refreshes the table list,
            ' which shows the table created after start.
            WriteFile("ValroNex_DB.txt", db2, "", db)
            Exec(db, "Create Table added(x)")
            form._MI_ReReadDB.PerformClick()
            Assert.Equal({db2, db}, form._CbBx_DB.Items.Cast(Of String)())
            Assert.Equal(db, form._CbBx_DB.Text)
            Assert.Contains("added", Tables(form))
        End Using
    End Sub
End Class
