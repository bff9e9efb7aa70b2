''' <summary>
''' 件数の集計と行移動の規則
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
        r.ExistsKanriFile = False
        r.ExistsLayerList = False
        Assert.Equal(12, r.ErrorCount)
    End Sub

End Class
