Imports System.Data.SQLite
Imports System.IO
Public Class Form1
    Public Delegate Sub _Delegate()
    Public Delegate Function _GetStrDelegate() As String
    Public Delegate Sub _StrDelegate(ByVal _Str As String)
    ''' <summary>
    ''' Opened by Read and left open for Execute and Update. It is closed only by the next Read or
    ''' when the form closes.
    ''' </summary>
    Private _Cn1 As SQLiteConnection
    ''' <summary>
    ''' The one command used for both the read query and the execute SQL. Execute swaps in its own
    ''' SQL and then restores the read query before it refills, so the adapter's SelectCommand ends
    ''' up holding the read query again.
    ''' </summary>
    Private _Cmd1 As New SQLiteCommand
    ''' <summary>
    ''' The data shown in the current tab's grid. Update pushes the changes in its "Tbl1" table
    ''' through _DA1. Read, Execute and Update replace it, and selecting an existing tab re-points
    ''' it to that grid's DataSet.
    ''' </summary>
    Private _DS1 As DataSet
    Private _DS2 As DataSet
    Private _DA1 As SQLiteDataAdapter
    Private _DA2 As SQLiteDataAdapter
    Private _CB1 As New SQLiteCommandBuilder
    Private _Tbl1 As New DataTable
    ''' <summary>
    ''' The grid on the active table tab. The conversion, scroll and binding handlers all act on
    ''' whichever grid was assigned here last.
    ''' </summary>
    Private _SelDGV As OzDGV.OzDGV
    ''' <summary>
    ''' Used as the loop variable when a combo box's items are written back to a history file.
    ''' </summary>
    Private _WkStr As String
    Private _CmdStr1 As String
    Private _CmdStr2 As String
    ''' <summary>
    ''' The selected table's name. It is used unquoted to build tab names ("_TP_" plus the name),
    ''' history file names and default SQL.
    ''' </summary>
    Private _SelTbl As String
    ''' <summary>
    ''' The column name taken with the copy menu item. The paste items insert it into the read or
    ''' execute SQL.
    ''' </summary>
    Private _SelFld As String
    ''' <summary>
    ''' The column that the width conversions and replacement edit. It is empty when the selected
    ''' field is not declared as text.
    ''' </summary>
    Private _TgtFld As String
    Private _LastDB As String
    Private _CurDB As String
    Private _ConStr As String
    Private _RqDB As String
    Private _MyPath As String
    ''' <summary>
    ''' True when the field last entered in _DGV_Fld has the type text. Read checks it to decide
    ''' whether to enable the conversion controls.
    ''' </summary>
    Private _Char As Boolean = False
    Private _Inz As Boolean = False
    ''' <summary>
    ''' Maps each table that has an open tab to whether an update command could be built for its
    ''' query. A key is added when its tab is created, set False when Read cannot build the command,
    ''' and removed when the tab is closed.
    ''' </summary>
    Private _Tbls As New Dictionary(Of String, Boolean)
    '-----------------------------------------------------------------
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim _Text As String
            _Text = "ValroNex Ver " & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
            _Text = _Text.Substring(0, _Text.Length - 2)
            Me.Text = _Text
            _MyPath = Application.StartupPath
            ' Only the first command-line argument is used. _IniRead lets it override the database
            ' remembered in ValroNex.txt.
            For Each _Rq As String In My.Application.CommandLineArgs
                _RqDB = _Rq
                Exit For
            Next
            _DGV_Fld.AutoGenerateColumns = True
            _DGV_00.AutoGenerateColumns = True
            ' Must come after _MyPath and _RqDB are set, because _IniRead builds every file path
            ' from _MyPath and lets _RqDB override the stored database.
            _IniRead()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not _Cn1 Is Nothing Then
                If Not _Cn1.State = ConnectionState.Closed Then
                    _Cn1.Close()
                End If
            End If
            ' Saves the database combo's text, which _IniRead takes as the last line of
            ' ValroNex.txt on the next start.
            _IniOut()
        Catch ex As Exception
        End Try
    End Sub
    '-----------------------------------------------------------------
    Private Sub _B_Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Connect.Click
        Try
            _StsMsg.Text = "テーブル一覧を取得します"
            _Sts.Refresh()
            ' Rebuilds the table list from the current _ConStr. _GetTbl catches its own failures
            ' and shows them as status text, so the catch below rarely sees a database error.
            _GetTbl()
            _B_Vacu.Enabled = True
            _StsMsg.Text = ""
        Catch ex As Exception
            _StsMsg.Text = "接続できませんでした"
        End Try
    End Sub
    Private Sub _B_Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Read.Click
        Try
            _StsMsg.Text = "読込開始します"
            _Sts.Refresh()
            ' Read creates the connection kept in _Cn1 and bound to _Cmd1. Execute and Update
            ' reuse it, and their buttons are enabled only after a read. The previous one is closed.
            If Not _Cn1 Is Nothing Then _Cn1.Close()
            _Cn1 = New SQLiteConnection(_ConStr)
            _Cn1.Open()
            _Cmd1.Connection = _Cn1
            ' The read query is run exactly as typed, so any SELECT, join or view query works.
            ' Only queries whose result carries key information can later be updated.
            _Cmd1.CommandText = _CbBx_Read.Text
            _DS1 = New DataSet("Tbl1")
            _DA1 = New SQLiteDataAdapter
            _DA1.SelectCommand = _Cmd1
            _DA1.Fill(_DS1, "Tbl1")
            _DA1.MissingSchemaAction = MissingSchemaAction.AddWithKey
            _SelDGV.DataSource = _DS1.Tables("Tbl1")
            _B_Execute.Enabled = True
            _B_Update.Enabled = True
            _B_TopRow.Enabled = True
            _B_BtmRow.Enabled = True
            If _Char = True Then
                _B_ToHan.Enabled = True
                _B_ToZen.Enabled = True
                _B_Replace.Enabled = True
                _TB_Org.Enabled = True
                _TB_Mod.Enabled = True
            End If
            Try
                _CB1 = New SQLiteCommandBuilder(_DA1)
                ' The command builder throws when the select result lacks the key information it
                ' needs, such as for a view, a join or a table without a primary key. In that case
                ' Update is disabled, and the table is marked False in _Tbls so that reselecting
                ' its tab keeps Update off.
                _CB1.GetUpdateCommand()
            Catch ex As Exception
                _B_Update.Enabled = False
                _Tbls(_SelTbl) = False
            End Try
            Dim _Cnt As Integer = _DS1.Tables("Tbl1").Rows.Count
            _StsMsg.Text = _Cnt.ToString & "行読込みました"
        Catch ex As Exception
            _StsMsg.Text = ex.ToString
        End Try
    End Sub
    Private Sub _B_Execute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Execute.Click
        Try
            _StsMsg.Text = "更新SQLを開始します"
            _Sts.Refresh()
            _Cmd1.CommandText = _CbBx_Execute.Text
            ' Returns the number of rows affected. It runs on _Cn1, which Read opened.
            Dim _Cnt As Integer = _Cmd1.ExecuteNonQuery
            ' The grid is refilled with the read query so it shows the effect of the SQL. A new
            ' adapter replaces _DA1, so a later Update works against this fresh data.
            _DS1 = New DataSet("Tbl1")
            _DA1 = New SQLiteDataAdapter
            _Cmd1.CommandText = _CbBx_Read.Text
            _DA1.SelectCommand = _Cmd1
            _DA1.Fill(_DS1, "Tbl1")
            _SelDGV.DataSource = _DS1.Tables("Tbl1")
            _StsMsg.Text = _Cnt.ToString & "行処理されました"
        Catch ex As Exception
            _StsMsg.Text = ex.ToString
        End Try
    End Sub
    Private Sub _B_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Update.Click
        Try
            Dim TrSQL As SQLiteTransaction
            ' The builder is rebuilt against the current adapter, because Execute or a refill may
            ' have replaced _DA1 since the last Read.
            _CB1 = New SQLiteCommandBuilder(_DA1)
            _DA1.InsertCommand = _CB1.GetInsertCommand
            _DA1.UpdateCommand = _CB1.GetUpdateCommand
            _DA1.DeleteCommand = _CB1.GetDeleteCommand
            TrSQL = _Cn1.BeginTransaction
            _DA1.UpdateCommand.Transaction = TrSQL
            ' Rows keep their changes until the reload, so a failed update rolls back, shows its
            ' error and leaves every edit in the grid to be committed again.
            _DA1.AcceptChangesDuringUpdate = False
            Dim iUpdTot As Integer
            Try
                ' Returns the total number of rows inserted, updated and deleted from the grid's
                ' changed rows. If it throws, the rollback below runs and the exception reaches
                ' the outer handler, which shows it.
                iUpdTot = _DA1.Update(_DS1, "Tbl1")
                TrSQL.Commit()
            Catch ex As Exception
                TrSQL.Rollback()
                Throw
            End Try
            ' Refills from the database after the commit so the grid shows stored values, such as
            ' generated keys, and its changes are cleared.
            _Cmd1.CommandText = _CbBx_Read.Text
            _DS1 = New DataSet("Tbl1")
            _DA1 = New SQLiteDataAdapter
            _DA1.SelectCommand = _Cmd1
            _DA1.Fill(_DS1, "Tbl1")
            _DA1.MissingSchemaAction = MissingSchemaAction.AddWithKey
            _SelDGV.DataSource = _DS1.Tables("Tbl1")
            Dim _Cnt As Integer = _DS1.Tables("Tbl1").Rows.Count
            _StsMsg.Text = iUpdTot.ToString & "行処理し" & _Cnt.ToString & "行読込みました"
        Catch ex As Exception
            _StsMsg.Text = ex.ToString
        End Try
    End Sub
    Private Sub _B_Fold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Fold.Click
        Try
            ' Toggles the upper panel of the split container to give the grids more room.
            If _SC2.Panel1Collapsed = True Then
                _SC2.Panel1Collapsed = False
            Else
                _SC2.Panel1Collapsed = True
            End If
        Catch ex As Exception
            _StsMsg.Text = ex.ToString
        End Try
    End Sub
    Private Sub _B_ToHan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_ToHan.Click
        Try
            _StsMsg.Text = "半角変換を開始します"
            _Sts.Refresh()
            ' StrConv with locale 0 uses the current locale. A DBNull cell stays as it is.
            For i As Integer = 0 To _SelDGV.Rows.Count - 1
                If IsDBNull(_SelDGV.Rows(i).Cells(_TgtFld).Value) Then Continue For
                ' Narrow turns full-width characters into half-width ones, so "ＡＢＣ１" becomes
                ' "ABC1". Only the grid and its DataTable change; the database changes only when
                ' Update is pressed.
                _SelDGV.Rows(i).Cells(_TgtFld).Value = StrConv(CStr(_SelDGV.Rows(i).Cells(_TgtFld).Value), VbStrConv.Narrow, 0)
                ' The progress value is a Double ratio: with 5 rows, i = 2 gives 2 / 4 * 100 = 50.
                _Prg.Value = CInt(i / (_SelDGV.Rows.Count - 1) * 100)
            Next
            _StsMsg.Text = ""
            _Prg.Value = 0
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _B_ToZen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_ToZen.Click
        Try
            _StsMsg.Text = "全角変換を開始します"
            _Sts.Refresh()
            For i As Integer = 0 To _SelDGV.Rows.Count - 1
                If IsDBNull(_SelDGV.Rows(i).Cells(_TgtFld).Value) Then Continue For
                ' Wide does the opposite of the half-width conversion, so "ABC1" becomes "ＡＢＣ１".
                ' As there, the change reaches the database only through Update.
                _SelDGV.Rows(i).Cells(_TgtFld).Value = StrConv(CStr(_SelDGV.Rows(i).Cells(_TgtFld).Value), VbStrConv.Wide, 0)
                _Prg.Value = CInt(i / (_SelDGV.Rows.Count - 1) * 100)
            Next
            _StsMsg.Text = ""
            _Prg.Value = 0
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _B_Replace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Replace.Click
        Try
            ' An empty replacement text does nothing. An empty original text together with a
            ' replacement that has no %value% reaches String.Replace with an empty search string,
            ' which throws; the empty handler then swallows it and no cell changes.
            If _TB_Mod.Text = "" Then
                Exit Sub
            End If
            _StsMsg.Text = "指定変換を開始します"
            _Sts.Refresh()
            Dim _Mod As String = _TB_Mod.Text
            Dim _Upd1 As String = ""
            Dim _Upd2 As String = ""
            ' Stops one row short of the grid's row count, so the last grid row is never edited.
            For i As Integer = 0 To _SelDGV.Rows.Count - 2
                If IsDBNull(_SelDGV.Rows(i).Cells(_TgtFld).Value) Then Continue For
                ' Template mode, matched case-insensitively. Text before the first %value% becomes
                ' the prefix and text after it becomes the suffix (7 is the length of "%value%").
                ' For example, "A-%VALUE%-Z" applied to the cell "x" gives "A-x-Z".
                If _TB_Org.Text = "" AndAlso _Mod.ToLower.Contains("%value%") Then
                    If _Mod.ToLower.IndexOf("%value%") = 0 Then
                        _Upd1 = ""
                    Else
                        _Upd1 = _Mod.Substring(0, _Mod.ToLower.IndexOf("%value%"))
                    End If
                    If _Mod.Length > _Mod.ToLower.IndexOf("%value%") + 7 Then
                        _Upd2 = _Mod.Substring(_Mod.ToLower.IndexOf("%value%") + 7)
                    Else
                        _Upd2 = ""
                    End If
                    _SelDGV.Rows(i).Cells(_TgtFld).Value = _Upd1 & CStr(_SelDGV.Rows(i).Cells(_TgtFld).Value) & _Upd2
                Else
                    ' Plain mode: every case-sensitive occurrence of the original text is replaced
                    ' with the replacement text.
                    _SelDGV.Rows(i).Cells(_TgtFld).Value = CStr(_SelDGV.Rows(i).Cells(_TgtFld).Value).Replace(_TB_Org.Text, _TB_Mod.Text)
                End If
                _Prg.Value = CInt(i / (_SelDGV.Rows.Count - 1) * 100)
            Next
            _StsMsg.Text = ""
            _Prg.Value = 0
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _B_TopRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_TopRow.Click
        Try
            If Not _SelDGV Is Nothing Then
                If _SelDGV.Rows.Count > 0 Then
                    _SelDGV.FirstDisplayedScrollingRowIndex = 0
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _B_BtmRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_BtmRow.Click
        Try
            If Not _SelDGV Is Nothing Then
                If _SelDGV.Rows.Count > 0 Then
                    _SelDGV.FirstDisplayedScrollingRowIndex = _SelDGV.Rows.Count - 1
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _B_Vacu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Vacu.Click
        Try
            _StsMsg.Text = "データベースを圧縮します"
            _Sts.Refresh()
            ' Uses the current database's _ConStr on a fresh connection of its own, not _Cn1.
            ' VACUUM cannot run inside an open transaction.
            Using lv_Cn As New SQLiteConnection(_ConStr)
                Using lv_Cm As New SQLiteCommand
                    lv_Cn.Open()
                    lv_Cm.Connection = lv_Cn
                    lv_Cm.CommandText = "VACUUM"
                    lv_Cm.ExecuteNonQuery()
                End Using
            End Using
            _StsMsg.Text = "データベースを圧縮しました"
        Catch ex As Exception
            _StsMsg.Text = ex.ToString
        End Try
    End Sub
    Private Sub _DGV_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs)
        Try
            ' Runs after each bind of a table grid. Read, Execute and Update set their own status
            ' after binding, so their messages replace this one.
            _StsMsg.Text = _SelDGV.Rows.Count.ToString & " Records"
        Catch ex As Exception
        End Try
    End Sub
    '-----------------------------------------------------------------
    Private Sub _DGV_Fld_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles _DGV_Fld.CellMouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Selects the row on a right-click so the context menu's copy item finds exactly
                ' one selected row. A click on the header row has index -1, throws, and is
                ' ignored.
                _DGV_Fld.Rows(e.RowIndex).Selected = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _DGV_Fld_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _DGV_Fld.RowEnter
        Try
            Dim _FldType As String = CStr(_DGV_Fld.Rows(e.RowIndex).Cells(2).Value).ToLower
            _B_ToHan.Enabled = False
            _B_ToZen.Enabled = False
            _B_Replace.Enabled = False
            _TB_Org.Enabled = False
            _TB_Mod.Enabled = False
            _TgtFld = ""
            _Char = False
            If _FldType = "text" Then
                _Char = True
                _TgtFld = CStr(_DGV_Fld.Rows(e.RowIndex).Cells(1).Value)
                ' Execute being enabled serves as proof that a read has happened, so the
                ' conversion controls stay off until there is data to convert.
                If _B_Execute.Enabled = True Then
                    _B_ToHan.Enabled = True
                    _B_ToZen.Enabled = True
                    _B_Replace.Enabled = True
                    _TB_Org.Enabled = True
                    _TB_Mod.Enabled = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    '-----------------------------------------------------------------
    Private Sub _CbBx_Read_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _CbBx_Read.Leave
        Try
            ' FindStringExact ignores case, so a query that differs from a saved one only in
            ' letter case is not added again.
            If Not _CbBx_Read.FindStringExact(_CbBx_Read.Text) = -1 Then Exit Sub
            _CbBx_Read.Items.Add(_CbBx_Read.Text)
            If _SelTbl = "" Then Exit Sub
            ' Rewrites the whole history file of the selected table from the combo's items. With
            ' no table selected, the query stays in the list for this session only.
            Using sw As New IO.StreamWriter(_MyPath & "\ValroNex_Read_" & _SelTbl & ".txt", False, System.Text.Encoding.GetEncoding(932))
                For Each _WkStr In _CbBx_Read.Items
                    sw.WriteLine(_WkStr)
                Next
            End Using
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _CbBx_Execute_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _CbBx_Execute.Leave
        Try
            If Not _CbBx_Execute.FindStringExact(_CbBx_Execute.Text) = -1 Then Exit Sub
            _CbBx_Execute.Items.Add(_CbBx_Execute.Text)
            If _SelTbl = "" Then Exit Sub
            Using sw As New IO.StreamWriter(_MyPath & "\ValroNex_Upd_" & _SelTbl & ".txt", False, System.Text.Encoding.GetEncoding(932))
                For Each _WkStr In _CbBx_Execute.Items
                    sw.WriteLine(_WkStr)
                Next
            End Using
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _CbBx_DB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _CbBx_DB.Leave
        Try
            _CurDB = _CbBx_DB.Text
            ' A typed path goes through _NewDB, which ignores an empty path or a file that does
            ' not exist.
            _NewDB()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _CbBx_DB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CbBx_DB.SelectedIndexChanged
        Try
            _CurDB = _CbBx_DB.Text
            ' Only the connection string changes here; the table list is refreshed by _NewDB or
            ' the Connect button. _NewDB sets SelectedItem, which also raises this event.
            _ConStr = "Data Source=" & _CurDB
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _CbBx_DB_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _CbBx_DB.DragEnter
        Try
            If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop) Then
                e.Effect = System.Windows.Forms.DragDropEffects.Copy
            Else
                e.Effect = System.Windows.Forms.DragDropEffects.None
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _CbBx_DB_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _CbBx_DB.DragDrop
        Try
            If e.Effect = System.Windows.Forms.DragDropEffects.Copy Then
                Dim fns As String() = CType(e.Data.GetData(System.Windows.Forms.DataFormats.FileDrop, False), String())
                ' Only the first dropped file is used.
                _CurDB = fns(0)
                _NewDB()
            End If
        Catch ex As Exception
        End Try
    End Sub
    '-----------------------------------------------------------------
    Private Sub _LB_Tbl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LB_Tbl.SelectedIndexChanged
        Try
            Dim _ReadFlg As Boolean = False
            ' Throws when the selection is cleared; the empty handler then ends the method with
            ' nothing changed.
            _SelTbl = CStr(_LB_Tbl.SelectedItems(0))
            _B_ToHan.Enabled = False
            _B_ToZen.Enabled = False
            _B_Replace.Enabled = False
            _B_Execute.Enabled = False
            _B_Update.Enabled = False
            _TB_Org.Enabled = False
            _TB_Mod.Enabled = False
            If _Tbls.ContainsKey(_SelTbl) Then
                Dim _Con1() As Windows.Forms.Control
                ' The existing tab is found by its name, and its grid is taken as the page's first
                ' control, which matches how new tabs are built below.
                _Con1 = _TC.Controls.Find("_TP_" & _SelTbl, False)
                Dim _WkTP As TabPage = CType(_Con1(0), TabPage)
                _SelDGV = CType(_WkTP.Controls(0), OzDGV.OzDGV)
                _TC.SelectedTab = _WkTP
                _B_Execute.Enabled = True
                If _Tbls(_SelTbl) Then
                    _B_Update.Enabled = True
                End If
            Else
                If _Tbls.Count = 0 Then
                    ' The first page, present before any table tab exists, is removed when the
                    ' first table tab is created.
                    _TC.Controls.Remove(_TC.TabPages(0))
                End If
                ' Starts as updatable; Read sets it to False if it cannot build an update command.
                _Tbls.Add(_SelTbl, True)
                _ReadFlg = True
                Dim _WkTP As TabPage
                _WkTP = New TabPage
                _WkTP.Name = "_TP_" & _SelTbl
                _WkTP.Margin = New Padding(0)
                _SelDGV = New OzDGV.OzDGV
                _SelDGV.AllowUserToOrderColumns = True
                _SelDGV.AllowUserToDeleteRows = True
                _SelDGV.AutoGenerateColumns = True
                _SelDGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
                _SelDGV.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
                _SelDGV.BorderStyle = BorderStyle.Fixed3D
                _SelDGV.Dock = DockStyle.Fill
                _SelDGV.Margin = New Padding(0)
                _SelDGV.MultiSelect = True
                _SelDGV.Name = "_DGV_" & _SelTbl
                _SelDGV.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
                _SelDGV.ShowCellErrors = False
                _SelDGV.ShowRowErrors = False
                _SelDGV.BackgroundColor = Color.Black
                _TC.Controls.Add(_WkTP)
                _WkTP.Controls.Add(_SelDGV)
                AddHandler _SelDGV.DataBindingComplete, _
                New DataGridViewBindingCompleteEventHandler(AddressOf Me._DGV_DataBindingComplete)
                _WkTP.Text = _SelTbl
                _TC.SelectedIndex = _TC.TabCount - 1
            End If
            Using lv_Cn As New SQLiteConnection(_ConStr)
                Using lv_Cm As New SQLiteCommand
                    lv_Cn.Open()
                    lv_Cm.Connection = lv_Cn
                    ' The table name is quoted as an identifier, with embedded double quotes
                    ' doubled: a table named my"t becomes "my""t".
                    _CmdStr2 = "PRAGMA table_info(""" & _SelTbl.Replace("""", """""") & """)"
                    lv_Cm.CommandText = _CmdStr2
                    _DS2 = New DataSet("Tbl2")
                    _DA2 = New SQLiteDataAdapter(_CmdStr2, lv_Cn)
                    _DA2.Fill(_DS2, "Tbl2")
                    _DGV_Fld.DataSource = _DS2.Tables(0)
                End Using
            End Using
            ' The histories are cleared first so no queries carry over from the previously
            ' selected table.
            _CbBx_Read.Items.Clear()
            _CbBx_Execute.Items.Clear()
            _CbBx_Read.Text = ""
            _CbBx_Execute.Text = ""
            If _SelTbl = "" Then Exit Sub
            Dim _Path As String
            _Path = _MyPath & "\ValroNex_Read_" & _SelTbl & ".txt"
            If File.Exists(_Path) Then
                Using sr As New StreamReader(_Path, System.Text.Encoding.GetEncoding(932))
                    Dim _Rec As String
                    While sr.Peek >= 0
                        _Rec = Trim(sr.ReadLine)
                        If Not _Rec = "" Then
                            _CbBx_Read.Items.Add(_Rec)
                        End If
                    End While
                End Using
            End If
            If _CbBx_Read.Items.Count = 0 Then
                ' A default query is offered only when the table has no saved read history.
                _CbBx_Read.Text = "Select * From " & _SelTbl
            End If
            _Path = _MyPath & "\ValroNex_Upd_" & _SelTbl & ".txt"
            If File.Exists(_Path) Then
                Using sr As New StreamReader(_Path, System.Text.Encoding.GetEncoding(932))
                    Dim _Rec As String
                    While sr.Peek >= 0
                        _Rec = Trim(sr.ReadLine)
                        If Not _Rec = "" Then
                            _CbBx_Execute.Items.Add(_Rec)
                        End If
                    End While
                End Using
            End If
            If _CbBx_Read.Items.Count > 0 Then _CbBx_Read.SelectedIndex = 0
            If _CbBx_Execute.Items.Count > 0 Then _CbBx_Execute.SelectedIndex = 0
            ' Data is read automatically only for a newly created tab. Existing tabs keep their
            ' grid contents and any unsaved edits, which Update then commits with the read query.
            If _ReadFlg Then
                _B_Read.PerformClick()
            Else
                ' Reaching the DataSet requires the grid to be bound already. On a tab that was
                ' never read successfully, DataSource is Nothing, the access throws, and _DS1 and
                ' the command text stay as they were.
                _DS1 = CType(_SelDGV.DataSource, DataTable).DataSet
                _Cmd1.CommandText = _CbBx_Read.Text
            End If
        Catch ex As Exception
        End Try
    End Sub
    '-----------------------------------------------------------------
    Private Sub _CMSTab_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _CMSTab.Opening
        Try
            ' The Close item is allowed only while more than one tab exists, so this menu cannot
            ' leave the tab control empty.
            If _TC.TabPages.Count > 1 Then
                _MI_CloseTab.Enabled = True
            Else
                _MI_CloseTab.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _MI_SelDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_SelDB.Click
        Try
            _OFDlg.FileName = _CurDB
            If _OFDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                _CurDB = _OFDlg.FileName
                _NewDB()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _MI_Cpy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Cpy.Click
        Try
            If _DGV_Fld.SelectedRows.Count = 1 Then
                _SelFld = _DGV_Fld.SelectedRows(0).Cells(1).Value.ToString
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _MI_Sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Sel.Click
        Try
            _CbBx_Read.Text = "Select * From " & _SelTbl
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _MI_Pst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Pst.Click
        Try
            _CbBx_Read.Text = _CbBx_Read.Text.Insert(_CbBx_Read.SelectionStart, _SelFld)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _MI_Upd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Upd.Click
        Try
            ' %fld% is a placeholder that the second paste item fills. With "name" copied, the
            ' text becomes "Update T Set name = Replace(name , '_' , '_') Where ".
            _CbBx_Execute.Text = "Update " & _SelTbl & " Set %fld% = Replace(%fld% , '_' , '_') Where "
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _MI_Ins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Ins.Click
        Try
            _CbBx_Execute.Text = "Insert Into " & _SelTbl & " () Values()"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _MI_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Del.Click
        Try
            _CbBx_Execute.Text = "Delete From " & _SelTbl & " Where "
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _MI_Pst2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Pst2.Click
        Try
            If _CbBx_Execute.Text.Contains("%fld%") Then
                ' Every %fld% is replaced. Without a placeholder, the field name is inserted at
                ' the caret instead.
                _CbBx_Execute.Text = _CbBx_Execute.Text.Replace("%fld%", _SelFld)
            Else
                _CbBx_Execute.Text = _CbBx_Execute.Text.Insert(_CbBx_Execute.SelectionStart, _SelFld)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _MI_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_EditUpd.Click, _MI_EditDB.Click, _MI_EditCon.Click
        Try
            Dim _Wk1 As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            Dim _P As New Diagnostics.Process
            If _Wk1.Name = "_MI_EditDB" Then
                _P.StartInfo.FileName = _MyPath & "\ValroNex_DB.txt"
                ' A missing file is created and seeded with the current text before it is opened,
                ' so the editor always has a file to show.
                If Not File.Exists(_MyPath & "\ValroNex_DB.txt") Then
                    Using sw As New IO.StreamWriter(_MyPath & "\ValroNex_DB.txt", _
                    False, System.Text.Encoding.GetEncoding(932))
                        sw.WriteLine(_CbBx_DB.Text)
                    End Using
                End If
            ElseIf _Wk1.Name = "_MI_EditCon" Then
                If _SelTbl = "" Then Exit Sub
                ' An empty query or statement means there is nothing to seed the file with, so the
                ' editor is not opened.
                If _CbBx_Read.Text = "" Then Exit Sub
                _P.StartInfo.FileName = _MyPath & "\ValroNex_Read_" & _SelTbl & ".txt"
                If Not File.Exists(_MyPath & "\ValroNex_Read_" & _SelTbl & ".txt") Then
                    Using sw As New IO.StreamWriter(_MyPath & "\ValroNex_Read_" & _SelTbl & ".txt", _
                    False, System.Text.Encoding.GetEncoding(932))
                        sw.WriteLine(_CbBx_Read.Text)
                    End Using
                End If
            ElseIf _Wk1.Name = "_MI_EditUpd" Then
                If _SelTbl = "" Then Exit Sub
                If _CbBx_Execute.Text = "" Then Exit Sub
                _P.StartInfo.FileName = _MyPath & "\ValroNex_Upd_" & _SelTbl & ".txt"
                If Not File.Exists(_MyPath & "\ValroNex_Upd_" & _SelTbl & ".txt") Then
                    Using sw As New IO.StreamWriter(_MyPath & "\ValroNex_Upd_" & _SelTbl & ".txt", _
                    False, System.Text.Encoding.GetEncoding(932))
                        sw.WriteLine(_CbBx_Execute.Text)
                    End Using
                End If
            Else
                Exit Sub
            End If
            ' Opens the file through Process.Start using the file name alone. The history files
            ' are re-read only through the re-read menu items, not when the editor closes.
            _P.Start()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _MI_ReRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_ReReadDB.Click, _MI_ReReadCon.Click, _MI_ReReadUpd.Click
        Try
            Dim _Wk1 As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            Dim _Path As String
            If _Wk1.Name = "_MI_ReReadDB" Then
                _Path = _MyPath & "\ValroNex_DB.txt"
                ' The list is cleared before the file is read. A missing file makes StreamReader
                ' throw, which leaves the list empty; the empty handler hides the error.
                _CbBx_DB.Items.Clear()
                Using sr As New StreamReader(_Path, System.Text.Encoding.GetEncoding(932))
                    Dim _Rec As String
                    While sr.Peek >= 0
                        _Rec = Trim(sr.ReadLine)
                        If Not _Rec = "" Then
                            _CbBx_DB.Items.Add(_Rec)
                        End If
                    End While
                End Using
                _CbBx_DB.SelectedItem = _CurDB
                ' Reselects the current database and refreshes its table list. If _CurDB is no
                ' longer in the file, SelectedItem finds nothing, and _NewDB adds the path back
                ' and rewrites the file.
                _NewDB()
            ElseIf _Wk1.Name = "_MI_ReReadCon" Then
                If _SelTbl = "" Then Exit Sub
                _Path = _MyPath & "\ValroNex_Read_" & _SelTbl & ".txt"
                _CbBx_Read.Items.Clear()
                Using sr As New StreamReader(_Path, System.Text.Encoding.GetEncoding(932))
                    Dim _Rec As String
                    While sr.Peek >= 0
                        _Rec = Trim(sr.ReadLine)
                        If Not _Rec = "" Then
                            _CbBx_Read.Items.Add(_Rec)
                        End If
                    End While
                End Using
                ' Throws when the file held no non-blank lines; the exception is swallowed and the
                ' combo is left empty.
                _CbBx_Read.SelectedIndex = 0
            ElseIf _Wk1.Name = "_MI_ReReadUpd" Then
                If _SelTbl = "" Then Exit Sub
                _Path = _MyPath & "\ValroNex_Upd_" & _SelTbl & ".txt"
                _CbBx_Execute.Items.Clear()
                Using sr As New StreamReader(_Path, System.Text.Encoding.GetEncoding(932))
                    Dim _Rec As String
                    While sr.Peek >= 0
                        _Rec = Trim(sr.ReadLine)
                        If Not _Rec = "" Then
                            _CbBx_Execute.Items.Add(_Rec)
                        End If
                    End While
                End Using
                _CbBx_Execute.SelectedIndex = 0
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _MI_CloseTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_CloseTab.Click
        Try
            ' Substring(4) strips the "_TP_" prefix to recover the table key. Removing the key
            ' makes the next selection of that table build a fresh tab and read it again.
            _Tbls.Remove(_TC.SelectedTab.Name.Substring(4))
            _TC.Controls.Remove(_TC.SelectedTab)
        Catch ex As Exception
        End Try
    End Sub
    '-----------------------------------------------------------------
    Private Sub _TC_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _TC.SelectedIndexChanged
        Try
            If _TC.SelectedTab Is Nothing Then Exit Sub
            ' Keeps the table list in step with the tab. Selecting the item raises the list's
            ' handler, which re-points _SelDGV, _DS1 and the histories to this tab.
            _LB_Tbl.SelectedItem = _TC.SelectedTab.Text
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _TC_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles _TC.DrawItem
        Try
            Dim _BkColor As Color
            ' The selected tab is painted light cyan and the others in the system control colour.
            ' Text is offset 3 pixels from the tab's corner.
            If e.Index = _TC.SelectedIndex Then
                _BkColor = Color.FromArgb(192, 255, 255)
            Else
                _BkColor = SystemColors.Control
            End If
            Dim _Bsh As New SolidBrush(_BkColor)
            e.Graphics.FillRectangle(_Bsh, e.Bounds)
            _Bsh.Dispose()
            Dim _WkStr As String = _TC.TabPages(e.Index).Text
            Dim _Rct As New Rectangle(e.Bounds.X + 3, e.Bounds.Y + 3, e.Bounds.Width, e.Bounds.Height)
            e.Graphics.DrawString(_WkStr, e.Font, Brushes.Black, _Rct)
        Catch ex As Exception
        End Try
    End Sub
    '-----------------------------------------------------------------
    Private Sub _IniRead()
        Try
            Dim _Path As String = _MyPath & "\ValroNex.txt"
            If File.Exists(_Path) Then
                Using sr As New StreamReader(_Path, System.Text.Encoding.GetEncoding(932))
                    While sr.Peek >= 0
                        ' Only the last line read is kept, so the final line of the file wins. A
                        ' trailing blank line would leave _CurDB empty.
                        _CurDB = Trim(sr.ReadLine)
                    End While
                End Using
            End If
            If Not _RqDB = "" Then
                _CurDB = _RqDB
            End If
            _ConStr = "Data Source=" & _CurDB
            _Path = _MyPath & "\ValroNex_DB.txt"
            If File.Exists(_Path) Then
                Using sr As New StreamReader(_Path, System.Text.Encoding.GetEncoding(932))
                    Dim _Rec As String
                    While sr.Peek >= 0
                        _Rec = Trim(sr.ReadLine)
                        If Not _Rec = "" Then
                            _CbBx_DB.Items.Add(_Rec)
                        End If
                    End While
                End Using
            End If
            ' A path not yet in the list goes through _NewDB, which adds it and rewrites
            ' ValroNex_DB.txt.
            If _CbBx_DB.FindStringExact(_CurDB) = -1 Then
                _NewDB()
            Else
                _CbBx_DB.SelectedItem = _CurDB
            End If
            ' Runs even when _NewDB has just filled the list, and returns without doing anything
            ' when _CurDB is empty or its file is missing.
            _GetTbl()
            _B_Vacu.Enabled = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _IniOut()
        Try
            Using sw As New IO.StreamWriter(_MyPath & "\ValroNex.txt", False, System.Text.Encoding.GetEncoding(932))
                ' The combo's text may be a typed path that was never accepted; it is still what
                ' the next start opens.
                sw.WriteLine(_CbBx_DB.Text)
            End Using
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _NewDB()
        Try
            ' An empty or missing path returns before _ConStr changes, so the previous database
            ' stays in use.
            If _CurDB = "" Then Exit Sub
            If Not File.Exists(_CurDB) Then Exit Sub
            _ConStr = "Data Source=" & _CurDB
            ' A path already in the list skips both adding it and rewriting ValroNex_DB.txt.
            If Not _CbBx_DB.FindStringExact(_CurDB) = -1 Then GoTo GoGet
            _CbBx_DB.Items.Add(_CurDB)
            Using sw As New IO.StreamWriter(_MyPath & "\ValroNex_DB.txt", _
            False, System.Text.Encoding.GetEncoding(932))
                For Each _WkStr In _CbBx_DB.Items
                    sw.WriteLine(_WkStr)
                Next
            End Using
GoGet:
            ' Selecting the item also raises the combo's SelectedIndexChanged, which sets _ConStr
            ' to the same value again.
            _CbBx_DB.SelectedItem = _CurDB
            _GetTbl()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub _GetTbl()
        Try
            If _CurDB = "" Then Exit Sub
            If Not File.Exists(_CurDB) Then Exit Sub
            ' The list is cleared before connecting, so it stays empty if opening the database or
            ' the query fails.
            _LB_Tbl.Items.Clear()
            Using lv_Cn As New SQLiteConnection(_ConStr)
                Using lv_Cm As New SQLiteCommand
                    lv_Cn.Open()
                    lv_Cm.Connection = lv_Cn
                    ' Both tables and views are listed, sorted by name. Internal tables that
                    ' SQLite records in sqlite_master, such as sqlite_sequence, appear too; views
                    ' cannot pass Read's update-command check.
                    _CmdStr2 = "Select * From sqlite_master Where type='table' or " & _
                    " type='view' Order By tbl_name"
                    lv_Cm.CommandText = _CmdStr2
                    Using lv_Dr As SQLiteDataReader = lv_Cm.ExecuteReader
                        Do Until Not lv_Dr.Read
                            With lv_Dr
                                _LB_Tbl.Items.Add(.Item("tbl_name"))
                            End With
                        Loop
                    End Using
                End Using
            End Using
            _StsMsg.Text = ""
        Catch ex As Exception
            _StsMsg.Text = "テーブル一覧が取得出来ませんでした"
        End Try
    End Sub
End Class
