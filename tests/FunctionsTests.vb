Imports JalnoRo.Functions

Public Class FunctionsTests

    <Fact>
    Public Sub DBNullConversionsGiveTheEmptyValueOfTheirType()
        ' Guid.Empty is treated like DBNull, so both give an empty string.
        Assert.Equal("", DBNullStr(DBNull.Value))
        Assert.Equal("", DBNullStr(Guid.Empty))
        Assert.Equal("abc", DBNullStr("abc"))
        Assert.Null(DBNullDate(DBNull.Value))
        Assert.Equal(0, DBNullLong(DBNull.Value))
        ' Text that is not a number gives 0 instead of throwing.
        Assert.Equal(0, DBNullLong("x"))
        ' A Double input is converted to Decimal, so 12.5 comes back as 12.5D.
        Assert.Equal(12.5D, DBNullDec(12.5))
        Assert.Equal(0D, DBNullDec(DBNull.Value))
    End Sub

    <Fact>
    Public Sub DBNullBoolReadsBitsTextAndNumbers()
        Assert.False(DBNullBool(DBNull.Value))
        Assert.True(DBNullBool(True))
        Assert.True(DBNullBool("true"))
        ' Text is read without regard to case; among numbers, 1 gives True and 2 gives False.
        Assert.False(DBNullBool("FALSE"))
        Assert.True(DBNullBool(1))
        Assert.False(DBNullBool(2))
    End Sub

    <Fact>
    Public Sub DBFormatWritesSqlLiterals()
        Assert.Equal("NULL", DBFormatStr(""))
        ' An apostrophe becomes a backtick instead of being doubled, and the literal is wrapped in
        ' single quotes.
        Assert.Equal("'it`s'", DBFormatStr("it's"))
        Assert.Equal(" LIKE '%ab%'", DBFormatStrLike("ab"))
        Assert.Equal("NULL", DBFormatGuid(Guid.Empty))
        Assert.Equal("NULL", DBFormatDate(Nothing))
        ' The second argument True writes only the date, as day.month.year with two-digit day and
        ' month.
        Assert.Equal("05.03.2020", DBFormatDate(New Date(2020, 3, 5, 10, 11, 12), True))
        Assert.Equal("05.03.2020 10:11:12", DBFormatDate(New Date(2020, 3, 5, 10, 11, 12)))
        ' Zero writes NULL, as an empty string and Guid.Empty do.
        Assert.Equal("NULL", DBFormatLong(0))
        Assert.Equal("1", DBFormatBool("TRUE"))
        ' -1, the value Visual Basic gives for True, still writes 0; only the text TRUE here
        ' writes 1.
        Assert.Equal("0", DBFormatBool(-1))
    End Sub

    <Fact>
    Public Sub AddDataRowAddsOneRowOfTheValues()
        Dim tb As New DataTable
        tb.Columns.Add("ID", GetType(Integer))
        tb.Columns.Add("Naziv", GetType(String))
        Dim row = AddDataRow(tb, 1, "prvi")
        Assert.Equal(1, tb.Rows.Count)
        Assert.Equal("prvi", row("Naziv"))
        ' With no values, no row is added and Nothing is returned.
        Assert.Null(AddDataRow(tb))
        Assert.Equal(1, tb.Rows.Count)

        ' The call takes a row but renames the columns of that row's table to lower case.
        SetColumnNamesLCase(row)
        Assert.Equal("naziv", tb.Columns(1).ColumnName)
    End Sub

    <Fact>
    Public Sub AddDataGridViewColumnAddsAColumnOfEveryType()
        Using dg As New DataGridView
            ' One call for each ColumnType value; each call adds one column bound to the given
            ' property name.
            For Each kind As ColumnType In [Enum].GetValues(GetType(ColumnType))
                Assert.Equal("boja", AddDataGridViewColumn(dg, "Boja", "boja", 40, kind).DataPropertyName)
            Next
            Assert.Equal(6, dg.Columns.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CompressedBytesComeBackWhole()
        ' A repeating pattern of 0 to 6 over 10000 bytes compresses well, so the packed form must
        ' be shorter.
        Dim data(9999) As Byte
        For i = 0 To data.Length - 1
            data(i) = CByte(i Mod 7)
        Next
        Dim packed = CompressBytes(data)
        Assert.True(packed.Length < data.Length)
        Assert.Equal(data, DecompressBytes(packed))
        ' An empty array survives the round trip as an empty array.
        Assert.Empty(DecompressBytes(CompressBytes(New Byte() {})))
    End Sub

End Class
