' Jobs 8, 9 and 14: the field list's chosen text column, its converters and the query helpers.
Public Class FieldTests
    ''' <summary>
    ''' Making a cell current in the field grid is how a field is chosen. For items, rows follow the
    ''' column order, so 0 is id, 1 is name and 2 is qty.
    ''' </summary>
    Private Shared Function ChooseField(ByVal form As Form1, ByVal index As Integer) As Form1
        form._DGV_Fld.CurrentCell = form._DGV_Fld.Rows(index).Cells(0)
        Return form
    End Function

    <Fact>
    Public Sub WidthConversionIsStored()
        Dim db As String = MakeDb("width")
        Using form As Form1 = Start(db)
            Open(form, "items")
            ' qty is an Integer column, so the width buttons stay disabled while it is chosen.
            Assert.False(ChooseField(form, 2)._B_ToZen.Enabled)
            ' The conversion only changes grid cells, and the update button commits them. Full
            ' width covers both the ASCII and the half-width katakana names. Converting back to
            ' half width then turns ＡＢＣ into ABC and the katakana into half width.
            ChooseField(form, 1)._B_ToZen.PerformClick()
            form._B_Update.PerformClick()
            Assert.Equal("ａｂｃ,ＡＢＣ,カタカナ", Exec(db, "Select group_concat(name) From items"))
            form._B_ToHan.PerformClick()
            form._B_Update.PerformClick()
            Assert.Equal("abc,ABC,ｶﾀｶﾅ", Exec(db, "Select group_concat(name) From items"))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertersWaitForReadAndTextType()
        Dim db As String = MakeDb("types")
        Exec(db, "Create Table typed(a Varchar, b TEXT)")
        Using form As Form1 = Start(db)
            Open(form, "typed")
            Assert.False(form._B_Replace.Enabled)
            ' With no field chosen, replace stays off. Choosing b, the TEXT column at row 1,
            ' enables replace and the replacement box.
            Assert.True(ChooseField(form, 1)._B_Replace.Enabled AndAlso form._TB_Mod.Enabled)
            Open(form, "other")
            ' other has only Text columns, and on opening it the half-width button and the search
            ' box are enabled.
            Assert.True(form._B_ToHan.Enabled AndAlso form._TB_Org.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ReplacingInChosenField()
        Using form As Form1 = Start(MakeDb("replace"))
            Dim grid As DataGridView = Open(form, "items")
            ChooseField(form, 1)
            ' Replacing acts on the chosen field's grid cells, not on the database: only abc
            ' contains "b".
            form._TB_Org.Text = "b"
            form._TB_Mod.Text = "X"
            form._B_Replace.PerformClick()
            Assert.Equal("aXc,ＡＢＣ,ｶﾀｶﾅ", Names(grid))
            ' With an empty search text and %VALUE% in the replacement, each value is swapped for
            ' the replacement with the old value put in place of the marker. The lowercase marker
            ' works the same way.
            form._TB_Org.Text = ""
            form._TB_Mod.Text = "[%VALUE%]"
            form._B_Replace.PerformClick()
            Assert.Equal("[aXc],[ＡＢＣ],[ｶﾀｶﾅ]", Names(grid))
            form._TB_Mod.Text = "%value%!"
            form._B_Replace.PerformClick()
            Assert.Equal("[aXc]!,[ＡＢＣ]!,[ｶﾀｶﾅ]!", Names(grid))
            ' Neither an empty search with plain text nor a search for "[" with an empty
            ' replacement changes the names, as the final assertion shows.
            form._TB_Mod.Text = "X"
            form._B_Replace.PerformClick()
            form._TB_Org.Text = "["
            form._TB_Mod.Text = ""
            form._B_Replace.PerformClick()
            Assert.Equal("[aXc]!,[ＡＢＣ]!,[ｶﾀｶﾅ]!", Names(grid))
        End Using
    End Sub

    <Fact>
    Public Sub FieldNameHelpers()
        Using form As Form1 = Start(MakeDb("helpers"))
            Open(form, "items")
            ChooseField(form, 2)
            ' Copy takes the chosen field's name, qty. Select fills the read box with a query on
            ' the open table that does not depend on that field.
            form._MI_Cpy.PerformClick()
            form._MI_Sel.PerformClick()
            Assert.Equal("Select * From items", form._CbBx_Read.Text)
            form._CbBx_Read.Text = "Select  From items"
            ' Offset 7 lies between the two spaces after Select, so pasting there gives "Select
            ' qty From items".
            form._CbBx_Read.SelectionStart = 7
            form._MI_Pst.PerformClick()
            Assert.Equal("Select qty From items", form._CbBx_Read.Text)
            ' The Insert and Delete templates go to the execute box and are built from the table
            ' name.
            form._MI_Ins.PerformClick()
            Assert.Equal("Insert Into items () Values()", form._CbBx_Execute.Text)
            form._MI_Del.PerformClick()
            Assert.Equal("Delete From items Where ", form._CbBx_Execute.Text)
            ' Offset 18 falls just before "Where". The paste inserts the bare name with no added
            ' spacing.
            form._CbBx_Execute.SelectionStart = 18
            form._MI_Pst2.PerformClick()
            Assert.Equal("Delete From items qtyWhere ", form._CbBx_Execute.Text)
            ' The Update template followed by a paste gives a Replace expression on qty with "_"
            ' placeholders for both arguments.
            form._MI_Upd.PerformClick()
            form._MI_Pst2.PerformClick()
            Assert.Equal("Update items Set qty = Replace(qty , '_' , '_') Where ", form._CbBx_Execute.Text)
        End Using
    End Sub
End Class
