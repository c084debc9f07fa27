' Stand-in for the OzDGV grid control library, which can't be had here. It is a plain
' DataGridView; only what Form1 needs of it under Mono is its own.
Namespace OzDGV
    Public Class OzDGV
        Inherits System.Windows.Forms.DataGridView
        ' Mono's DataGridView throws when a DataSource adds columns under AutoSizeColumnsMode
        ' AllCellsExceptHeader while the new-row placeholder exists, so the columns are bound
        ' unsized and the mode is restored afterwards.
        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(ByVal value As Object)
                Dim _Mode As System.Windows.Forms.DataGridViewAutoSizeColumnsMode = AutoSizeColumnsMode
                AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.None
                MyBase.DataSource = value
                AutoSizeColumnsMode = _Mode
            End Set
        End Property
        ' Mono keeps the current row's item in an edit that only leaving the row ends, so a value
        ' set from code (半角, 全角, 置換) there would not reach the table before 確定.
        Protected Overrides Sub OnCellValueChanged(ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If Not IsCurrentCellInEditMode AndAlso DataSource IsNot Nothing Then BindingContext(DataSource).EndCurrentEdit()
        End Sub
    End Class
End Namespace
