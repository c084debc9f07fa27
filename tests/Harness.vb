Imports System.Data.SQLite
Imports System.IO
' Starts Form1 as My.Application does, in the program's folder, on SQLite files the tests make.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Public Module Harness
    Public ReadOnly Dir As String = Application.StartupPath

    Public Function MakeDb(ByVal name As String) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), name & ".sqlite")
        File.Delete(path)
        Exec(path, "Create Table items(id Integer Primary Key, name Text, qty Integer);" &
             "Insert Into items(name, qty) Values('abc', 1), ('ＡＢＣ', 2), ('ｶﾀｶﾅ', 3);" &
             "Create Table other(k Text Primary Key, v Text); Insert Into other Values('a', 'b');" &
             "Create View v_items As Select name From items")
        Return path
    End Function

    Public Function Exec(ByVal db As String, ByVal sql As String) As Object
        Using cn As New SQLiteConnection("Data Source=" & db), cm As New SQLiteCommand(sql, cn)
            cn.Open()
            Return cm.ExecuteScalar()
        End Using
    End Function

    Public Sub WriteFile(ByVal name As String, ByVal ParamArray lines() As String)
        File.WriteAllLines(IO.Path.Combine(Dir, name), lines, Text.Encoding.GetEncoding(932))
    End Sub

    Public Function ReadFile(ByVal name As String) As String()
        Return File.ReadAllLines(IO.Path.Combine(Dir, name), Text.Encoding.GetEncoding(932))
    End Function

    ' Clears the program's text files, writes ValroNex.txt naming db (when given), sets the
    ' command line and shows a new Form1.
    Public Function Start(ByVal db As String, ByVal ParamArray args() As String) As Form1
        For Each f As String In Directory.GetFiles(Dir, "ValroNex*.txt")
            File.Delete(f)
        Next
        If db IsNot Nothing Then WriteFile("ValroNex.txt", db)
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine",
            Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(
            Global.ValroNex.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)(args))
        Dim form As New Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Opens a table as a click in the list does and returns its grid.
    Public Function Open(ByVal form As Form1, ByVal table As String) As DataGridView
        form._LB_Tbl.SelectedItem = table
        Application.DoEvents()
        Return CType(form._TC.SelectedTab.Controls(0), DataGridView)
    End Function

    ' The name column of the grid's rows, without the new-row placeholder.
    Public Function Names(ByVal grid As DataGridView) As String
        Return String.Join(",", From r As DataGridViewRow In grid.Rows Where Not r.IsNewRow Select CStr(r.Cells("name").Value))
    End Function

    ' Moves the focus into box and out of it again.
    Public Sub Leave(ByVal form As Form1, ByVal box As Control)
        form.ActiveControl = box
        form.ActiveControl = form._TB_Org
        Application.DoEvents()
    End Sub
End Module
