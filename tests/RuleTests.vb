''' <summary>
''' 件数の集計、行の移動、建築物情報のチェック、コード一覧の読込
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub ErrorCountAddsCountersAndMissingFiles()
        Dim r As New CheckResult
        Assert.Equal(0, r.ErrorCount)
        r.NonWriteCount += 1
        r.NotUsedCharCount += 2
        r.OverLengthCount += 3
        r.NotFoundFileCount += 4
        ' Expected total is the counters 1+2+3+4 = 10 plus one per missing file, giving 12.
        r.ExistsKanriFile = False
        r.ExistsLayerList = False
        Assert.Equal(12, r.ErrorCount)
    End Sub

    <Fact>
    Public Sub RowsMoveUpAndDownButStayAtTheEnds()
        Dim rows As New BindingListExt(Of String) From {"a", "b", "c"}
        ' At either end the row stays put and its own index comes back.
        Assert.Equal(0, rows.MovePrevious(0))
        Assert.Equal(2, rows.MoveNext(2))
        Assert.Equal({"a", "b", "c"}, rows.ToArray())
        ' Moving "b" up gives b,a,c and returns 0; then moving "a" down gives b,c,a and returns 2.
        Assert.Equal(0, rows.MovePrevious(1))
        Assert.Equal(2, rows.MoveNext(1))
        Assert.Equal({"b", "c", "a"}, rows.ToArray())
    End Sub

    <Fact>
    Public Sub BuildingChecksRequiredFieldsAndCoordinates()
        Dim b As New BuildInfo
        Dim empty As New CheckResult
        Assert.True(b.Validate(Nothing, empty))
        Assert.Equal(0, empty.ErrorCount)
        ' With True the same empty building fails, adding five to NonWriteCount.
        Assert.False(b.Validate(Nothing, empty, True))
        Assert.Equal(5, empty.NonWriteCount)

        b.BuildCode = "1"
        b.BuildName = "本館"
        b.BuildPlace = "架空県見本市"
        b.BuildLati = "35.123456"
        ' Both coordinates have equal length, yet only longitude counts as over-length.
        b.BuildLong = "39.123456"
        Dim r As New CheckResult
        Assert.False(b.Validate(Nothing, r))
        Assert.Equal(1, r.OverLengthCount)
        Assert.Equal(ComData.VAL_OVERLENGTH_ERROR, b.GetErrorNumber("BuildLong"))
        Assert.Equal(ComData.VAL_NO_ERROR, b.GetErrorNumber("BuildLati"))
        ' The row carries the passed number 2 and the code "11" after the full-width colon.
        Assert.Equal({"3,施設情報,建築物情報,建築物基準点経度,2,施設識別コード：11"}, b.GetErrorInfo(2, "11").Cast(Of String)())
    End Sub

    <Fact>
    Public Sub CodeListsFillComboAndListBoxes()
        Using combo As New ComboBox, list As New ListBox
            Utility.SetComboItems(combo, ComData.enmComboListKind.MediaKind)
            Dim media = CType(combo.DataSource, DataTable)
            ' The combo is bound to a DataTable with "name" and "type" columns.
            Assert.Contains(media.Rows.Cast(Of DataRow)(), Function(r) r("name").Equals("CD-R") AndAlso r("type").Equals("JOLIET"))

            Utility.SetListBoxItems(list, ComData.enmListItem.OrderCode)
            Dim orders = CType(list.DataSource, DataTable)
            Dim first As String = CStr(orders.Rows(0)("name"))
            ' Each order name splits on the full-width colon into two parts, the first eight
            ' digits.
            Assert.Equal(2, first.Split("："c).Length)
            Assert.Matches("^[0-9]{8}$", first.Split("："c)(0))
        End Using
    End Sub

End Class
