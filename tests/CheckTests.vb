''' <summary>
''' 検査：妥当性チェックの件数と複数枚メディアの統合
''' </summary>
Public Class CheckTests

    ''' <summary>
    ''' Builds an IndexC rooted at path with every works, order, contractor, facility and building
    ''' field filled, so that Validate reports no errors. The media number, media count and facility
    ''' code are parameters so that two such indexes can be saved as separate discs and told apart
    ''' after merging.
    ''' </summary>
    Private Shared Function ValidIndexC(path As String, mediaNo As String, mediaNum As String, instCode As String) As IndexC
        Dim idx As New IndexC(path)
        With idx.ConstData
            .MediaNo = mediaNo
            .MediaNum = mediaNum
            .MediaKind = "CD-R"
            .MediaFormat = "JOLIET"
            .ConstNo = "123"
            .ConstName = "見本庁舎改修工事"
            .ConstField = "建築"
            .ConstIndustry = "建築工事"
            .ConstKind = "仮設工事"
            .ConstForm = "鉄骨造"
            .ConstMoney = "1000000"
            .ConstStart = "2026-04-01"
            .ConstEnd = "2027-03-31"
            .ConstContent = "外壁改修"
            .OrderData.OrderCode = "10000000"
            .OrderData.OrderName = "大臣官房官庁営繕部"
            .ContData.ContCode = "555"
            .ContData.ContName = "見本建設"
            ' The first facility and its first building are used without Add, so a new IndexC
            ' already holds at least one of each.
            With .InstData(0)
                .InstCode = instCode
                .InstName = "本庁舎"
                .InstLati = "35.123456"
                .InstLong = "139.123456"
                .BuildData(0).BuildCode = "1"
                .BuildData(0).BuildName = "本館"
                .BuildData(0).BuildPlace = "架空県見本市"
                .BuildData(0).BuildLati = "35.123456"
                .BuildData(0).BuildLong = "139.123456"
            End With
        End With
        ' chgKikan is called once all the fields are set. The index returned here is expected to
        ' validate with zero errors.
        idx.chgKikan(1)
        Return idx
    End Function

    <Fact>
    Public Sub IndexCCountsOneErrorOfEachKind()
        Using tmp As New TempFolder
            Dim idx As IndexC = ValidIndexC(tmp.Path, "1", "1", "11")
            Dim ok As New CheckResult
            ' The filled index passes both as a whole and through ConstData.Validate with its
            ' FileInfo. This gives a clean baseline before the edits below.
            Assert.True(idx.Validate(ok))
            Assert.Equal(0, ok.ErrorCount)
            Assert.True(idx.ConstData.Validate(idx.FileInfo, New CheckResult))
            ' An error in the order data alone fails the works data; an empty one has no facility.
            idx.ConstData.OrderData.OrderCode = "123456789"
            Assert.False(idx.ConstData.Validate(idx.FileInfo, New CheckResult))
            Assert.False(New IndexCInfo().Validate(idx.FileInfo, New CheckResult))

            ' These are four edits aimed at different checks: a blank works name, a half-width
            ' katakana contractor name, a nine-digit order code and a shortened building latitude.
            idx.ConstData.ConstName = ""
            idx.ConstData.ContData.ContName = "ｹﾝｾﾂ"
            idx.ConstData.OrderData.OrderCode = "123456789"
            idx.ConstData.InstData(0).BuildData(0).BuildLati = "35.1"
            Dim r As New CheckResult
            Assert.False(idx.Validate(r))
            ' The expected tally is one blank field, one unusable character, two over-length
            ' errors and no missing file. That makes four counted errors from the four edits.
            Assert.Equal("1,1,2,0", String.Join(",", r.NonWriteCount, r.NotUsedCharCount, r.OverLengthCount, r.NotFoundFileCount))
            Assert.Equal(ComData.VAL_NONWRITE_ERROR, idx.ConstData.GetErrorNumber("ConstName"))
            Assert.False(idx.ConstData.Validate(idx.FileInfo, New CheckResult))
            ' The short latitude is filed under the over-length error number, so that number also
            ' covers a value of the wrong shape, not only one that is too long.
            Assert.Equal(ComData.VAL_OVERLENGTH_ERROR, idx.ConstData.InstData(0).BuildData(0).GetErrorNumber("BuildLati"))
            ' GetErrorDetails yields comma-separated lines. The line for the building latitude
            ' names the facility section, the building section and the field label after its
            ' leading number.
            Assert.Contains(idx.GetErrorDetails().Cast(Of String)(), Function(s) s.StartsWith("3,施設情報,建築物情報,建築物基準点緯度,1,"))
        End Using
    End Sub

    <Fact>
    Public Sub DrawingReportsMissingFileAndLayerList()
        Using tmp As New TempFolder
            Dim draw As New Drawing(tmp.Path, True)
            With draw.DrawData(0)
                .DrawName = "1階平面図"
                .DrawKind = "平面図"
                .DrawFloor = "1"
                .DrawNum = "1"
                .DrawNo = "1"
                .DrawScale = "1/100"
                .DrawInstCode = "11"
                .DrawBuildCode = "1"
                .DrawConstKind = "建築"
                .DrawExist = "1"
                .DrawFile = "D0001.PDF"
            End With
            Dim unsaved As New CheckResult
            ' Nothing has been saved yet, so Validate fails with a single error and leaves
            ' ExistsKanriFile false, even though the drawing entry itself is filled.
            Assert.False(draw.Validate(unsaved))
            Assert.False(unsaved.ExistsKanriFile)
            Assert.Equal(1, unsaved.ErrorCount)

            Assert.True(draw.SaveXml())
            Dim r As New CheckResult
            ' Once saved, the management file exists but the PDF named in DrawFile and the layer
            ' list do not. That gives two errors: one counted as a missing file and one shown only
            ' through ExistsLayerList.
            Assert.False(draw.Validate(r))
            Assert.Equal(1, r.NotFoundFileCount)
            Assert.False(r.ExistsLayerList)
            Assert.Equal(2, r.ErrorCount)

            ' Creating both files in DRAWINGF removes the last two errors.
            tmp.Touch("DRAWINGF", "D0001.PDF")
            tmp.Touch("DRAWINGF", ComData.LAYERLISTFILE_NAME)
            Dim good As New CheckResult
            Assert.True(draw.Validate(good))
            Assert.Equal(0, good.ErrorCount)
            ' Item-level validation checks the entry's fields on their own: the filled entry
            ' passes, and a blank drawing name alone makes it fail.
            Assert.True(draw.DrawData(0).Validate(draw.FileInfo, False, New CheckResult))
            draw.DrawData(0).DrawName = ""
            Assert.False(draw.DrawData(0).Validate(draw.FileInfo, False, New CheckResult))
        End Using
    End Sub

    <Fact>
    Public Sub ReportWithoutManagementFileFails()
        Using tmp As New TempFolder
            ' With FILE_MEET and nothing saved, the missing management file alone fails the
            ' report.
            Dim rep As New Report(ComData.enmFileKind.FILE_MEET, tmp.Path, True)
            Dim r As New CheckResult
            Assert.False(rep.Validate(r))
            Assert.False(r.ExistsKanriFile)
        End Using
    End Sub

    <Fact>
    Public Sub ReportCountsMissingFileAndRequiredFieldsOfItsOwnKind()
        Using tmp As New TempFolder
            ' The design-work report is made first: its rules must not carry over to the other.
            Dim design As New Report(ComData.enmFileKind.FILE_REPORT, tmp.Path, False)
            Dim rep As New Report(ComData.enmFileKind.FILE_PLAN, tmp.Path, True)
            ' Both reports get the same first entry, so any difference in their results comes from
            ' the file kind and the flag passed to the constructor.
            For Each info As ReportInfo In {rep.ShiryoData(0), design.ShiryoData(0)}
                info.MaterialBKind = "総合施工計画書"
                info.MaterialName = "総合施工計画書"
                info.FileName = "PLAN0001.PDF"
                info.SoftName = "見本ソフト"
            Next
            Assert.True(rep.SaveXml())
            Assert.True(design.SaveXml())
            Dim r As New CheckResult
            Assert.False(rep.Validate(r))
            Assert.Equal(1, r.NonWriteCount)      ' 資料小分類 is required for construction work
            ' The blank small classification is recorded against MaterialSKind on the entry
            ' itself.
            Assert.Equal(ComData.VAL_NONWRITE_ERROR, rep.ShiryoData(0).GetErrorNumber("MaterialSKind"))
            ' PLAN0001.PDF is not in the PLAN folder, so it is counted as missing while the saved
            ' management file is found.
            Assert.Equal(1, r.NotFoundFileCount)
            Assert.True(r.ExistsKanriFile)
            Assert.False(rep.ShiryoData(0).Validate(rep.FileInfo, False, New CheckResult))
            ' The second entry was never filled and still passes, so blank entries are not held to
            ' the required fields.
            Assert.True(rep.ShiryoData(1).Validate(rep.FileInfo, False, New CheckResult))
            ' Supplying the small classification and creating the file clears both errors for the
            ' first entry.
            rep.ShiryoData(0).MaterialSKind = "仮設"
            tmp.Touch("PLAN", "PLAN0001.PDF")
            Assert.True(rep.ShiryoData(0).Validate(rep.FileInfo, False, New CheckResult))

            Dim d As New CheckResult
            ' The same entry in the design-work report fails on the blank creation date instead,
            ' with one blank field.
            Assert.False(design.Validate(d))
            Assert.Equal(1, d.NonWriteCount)      ' 資料作成日 is required for design work
            Assert.Equal(ComData.VAL_NONWRITE_ERROR, design.ShiryoData(0).GetErrorNumber("CreateDate"))
        End Using
    End Sub

    <Fact>
    Public Sub IndexDFailsOnAnErrorInItsOrderData()
        Using tmp As New TempFolder
            Dim idx As New IndexD(tmp.Path)
            With idx.GyomuData
                .MediaNo = "1"
                .MediaNum = "1"
                .MediaKind = "CD-R"
                .MediaFormat = "JOLIET"
                .BusinessCode = "123"
                .BusinessName = "見本庁舎設計業務"
                .BusinessKind = "基本設計"
                .ContractPrice = "1000000"
                .OrderData.OrderCode = "20000000"
                .OrderData.OrderName = "大臣官房官庁営繕部"
                .ContData.ContCode = "555"
                .ContData.ContName = "見本設計"
                .InstData(0).InstCode = "11"
                .InstData(0).InstName = "見本庁舎"
                .InstData(0).InstLati = "35.123456"
                .InstData(0).InstLong = "139.123456"
                .InstData(0).BuildData(0).BuildCode = "1"
                .InstData(0).BuildData(0).BuildName = "本館"
                .InstData(0).BuildData(0).BuildPlace = "架空県見本市"
                .InstData(0).BuildData(0).BuildLati = "35.123456"
                .InstData(0).BuildData(0).BuildLong = "139.123456"
            End With
            Dim ok As New CheckResult
            ' A fully filled IndexD validates with no errors. A nine-digit order code is then
            ' enough to fail GyomuData, just as it fails the works data of IndexC.
            Assert.True(idx.GyomuData.Validate(idx.FileInfo, ok))
            Assert.Equal(0, ok.ErrorCount)
            idx.GyomuData.OrderData.OrderCode = "123456789"
            Assert.False(idx.GyomuData.Validate(idx.FileInfo, New CheckResult))
        End Using
    End Sub

    <Fact>
    Public Sub SecondDiscIsMergedAfterTheFirst()
        ' Two folders are used, one per disc of a two-disc set.
        Using disc1 As New TempFolder, disc2 As New TempFolder
            ' Disc 1 of 2 holds facility 11, and disc 2 of 2 holds facility 22.
            Assert.True(ValidIndexC(disc1.Path, "1", "2", "11").SaveXml())
            Assert.True(ValidIndexC(disc2.Path, "2", "2", "22").SaveXml())

            Dim idx As IndexC = Utility.LoadIndexCData(disc1.Path)
            ' MergeXml adds the second disc's facility, with its buildings, after those already
            ' loaded. Index 0 keeps 11 and index 1 becomes 22.
            Assert.True(idx.MergeXml(disc2.Path, 2, 2))
            Assert.Equal("11", idx.ConstData.InstData(0).InstCode)
            Assert.Equal("22", idx.ConstData.InstData(1).InstCode)
            Assert.Equal("本館", idx.ConstData.InstData(1).BuildData(0).BuildName)
        End Using
    End Sub

End Class
