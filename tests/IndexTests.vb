''' <summary>
''' INDEX_C.XML / INDEX_D.XML の保存と読込
''' </summary>
Public Class IndexTests

    <Fact>
    Public Sub IndexCRoundTrip()
        Using tmp As New TempFolder
            Dim idx As New IndexC(tmp.Path)
            With idx.ConstData
                .MediaNo = "1"
                .MediaNum = "1"
                .MediaKind = "CD-R"
                .ConstNo = "123"
                .ConstName = "見本庁舎改修工事"
                .ConstField = "建築"
                .ConstIndustry = "建築工事"
                ' Several works kinds and structures are kept as one comma-separated string and
                ' come back unchanged.
                .ConstKind = "仮設工事,土工事"
                .ConstForm = "鉄骨造,木造"
                .ConstStart = "2026-04-01"
                .OrderData.OrderCode = "10000000"
                .OrderData.OrderName = "大臣官房官庁営繕部"
                .ContData.ContName = "見本建設"
                .InstData(0).InstCode = "11"
                .InstData(0).BuildData(0).BuildName = "本館"
                ' InstData(1) and BuildData(1) are used without Add, so a new IndexC already holds
                ' at least two facilities and two buildings for the first one.
                .InstData(0).BuildData(1).BuildName = "別館"
                .InstData(1).InstCode = "22"
                .InstData(1).BuildData(0).BuildLati = "35.123456"
                .Other.ReservedData(0).Text = "予備1"
            End With
            Assert.True(idx.SaveXml())
            ' The DTD is written directly in the root folder rather than in a subfolder.
            Assert.True(File.Exists(Path.Combine(tmp.Path, "IDXC_B04.DTD")))

            Dim back As IndexC = Utility.LoadIndexCData(tmp.Path)
            With back.ConstData
                Assert.Equal("見本庁舎改修工事", .ConstName)
                Assert.Equal("仮設工事,土工事", .ConstKind)
                Assert.Equal("鉄骨造,木造", .ConstForm)
                Assert.Equal("2026-04-01", .ConstStart)
                Assert.Equal("10000000", .OrderData.OrderCode)
                Assert.Equal("見本建設", .ContData.ContName)
                Assert.Equal("11", .InstData(0).InstCode)
                Assert.Equal("本館", .InstData(0).BuildData(0).BuildName)
                Assert.Equal("別館", .InstData(0).BuildData(1).BuildName)
                Assert.Equal("22", .InstData(1).InstCode)
                Assert.Equal("35.123456", .InstData(1).BuildData(0).BuildLati)
                Assert.Equal("予備1", .Other.ReservedData(0).Text)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub IndexDRoundTrip()
        Using tmp As New TempFolder
            Dim idx As New IndexD(tmp.Path)
            With idx.GyomuData
                .MediaNo = "1"
                .MediaNum = "1"
                .BusinessName = "見本庁舎設計業務"
                .BusinessKind = "基本設計,実施設計"
                .PeriodStart = "2026-04-01"
                .OrderData.OrderCode = "20000000"
                .InstData(0).InstName = "見本庁舎"
                .InstData(0).BuildData(0).BuildCode = "B1"
                .InstData(0).BuildData(1).BuildPlace = "架空県"
                .Other.ReservedData(0).Text = "予備"
            End With
            Assert.True(idx.SaveXml())
            ' As with IndexC, the DTD is written in the root folder.
            Assert.True(File.Exists(Path.Combine(tmp.Path, "IDXD_B04.DTD")))

            Dim back As IndexD = Utility.LoadIndexDData(tmp.Path)
            With back.GyomuData
                Assert.Equal("見本庁舎設計業務", .BusinessName)
                Assert.Equal("基本設計,実施設計", .BusinessKind)
                Assert.Equal("2026-04-01", .PeriodStart)
                Assert.Equal("20000000", .OrderData.OrderCode)
                Assert.Equal("見本庁舎", .InstData(0).InstName)
                Assert.Equal("B1", .InstData(0).BuildData(0).BuildCode)
                Assert.Equal("架空県", .InstData(0).BuildData(1).BuildPlace)
                Assert.Equal("予備", .Other.ReservedData(0).Text)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub BoundHandlersReadTheNewValue()
        ' Each key names a string property of the object paired with it. Together they cover the
        ' index, order, contractor, facility, building, drawing, report, original-file and
        ' other-data classes.
        Dim objects As New Dictionary(Of String, NotifyPropertyChanged) From {
            {"ConstName", New IndexCInfo}, {"BusinessName", New IndexDInfo}, {"OrderCode", New OrderInfo},
            {"ContName", New ContInfo}, {"InstName", New InstInfo}, {"BuildName", New BuildInfo},
            {"DrawName", New DrawingInfo}, {"MaterialName", New ReportInfo(True)}, {"FileName", New OriginalInfo},
            {"Accept", New OtherInfo(ComData.enumOtherType.koji)}}
        For Each pair In objects
            Dim seen As String = Nothing
            ' The handler reads the property back by name when the event fires, so it sees what
            ' the setter stored rather than what was passed in.
            AddHandler pair.Value.PropertyChanged, Sub(s, e) seen = CStr(CallByName(s, e.PropertyName, CallType.Get))
            ' Setting " 新 " must yield "新", which means each listed setter trims the value before
            ' PropertyChanged is raised.
            CallByName(pair.Value, pair.Key, CallType.Let, " 新 ")
            Assert.Equal("新", seen)
        Next
    End Sub

    <Fact>
    Public Sub CopiesKeepTheirOwnErrorsAndRootPath()
        Using tmp As New TempFolder
            Dim original As New IndexCInfo
            original.InstData.Add(New InstInfo)
            original.InstData(0).BuildData.Add(New BuildInfo)
            original.InstData(0).InstCode = "11"
            ' Clone gives a copy whose order, contractor and facility objects and error records
            ' are separate from the original's.
            Dim copy As IndexCInfo = original.Clone()
            copy.ConstName = ""
            copy.OrderData.OrderCode = "123456789"
            copy.ContData.ContName = "ｹﾝｾﾂ"
            copy.InstData(0).InstCode = "123456789"
            copy.InstData(0).InstName = "本庁舎"
            copy.InstData(0).chgKikan(1)
            ' Validation runs on the copy only, with no FileInfo, and the nine-digit facility code
            ' is recorded there as over-length.
            copy.Validate(Nothing, New CheckResult)
            Assert.Equal(ComData.VAL_OVERLENGTH_ERROR, copy.InstData(0).GetErrorNumber("InstCode"))
            ' The original's fields show no error, so validating the copy did not touch the
            ' original.
            Assert.Equal(ComData.VAL_NO_ERROR, original.GetErrorNumber("ConstName"))
            Assert.Equal(ComData.VAL_NO_ERROR, original.OrderData.GetErrorNumber("OrderCode"))
            Assert.Equal(ComData.VAL_NO_ERROR, original.ContData.GetErrorNumber("ContName"))
            Assert.Equal(ComData.VAL_NO_ERROR, original.InstData(0).GetErrorNumber("InstCode"))

            Dim idx As New IndexD(tmp.Path)
            idx.GyomuData.BusinessName = "見本庁舎設計業務"
            Assert.True(idx.SaveXml())
            ' This IndexD is built from another IndexD. CancelEdit on the copy restores the saved
            ' name and leaves the copy marked as saved.
            Dim idxCopy As New IndexD(idx)
            idxCopy.GyomuData.BusinessName = "別業務"
            idxCopy.CancelEdit()
            Assert.Equal("見本庁舎設計業務", idxCopy.GyomuData.BusinessName)
            Assert.True(idxCopy.Saved)
        End Using
    End Sub

    <Fact>
    Public Sub IndexDWritesTheEmptyFacilityOnlyWhenNoneIsFilled()
        Using tmp As New TempFolder
            Dim idx As New IndexD(tmp.Path)
            Dim xmlFile As String = Path.Combine(tmp.Path, "INDEX_D.XML")
            ' Facility elements are counted by splitting the Shift_JIS text on the opening tag;
            ' the number of pieces minus one is the number of tags.
            Dim countFacilities = Function() File.ReadAllText(xmlFile, Text.Encoding.GetEncoding("Shift_JIS")).Split({"<施設情報>"}, StringSplitOptions.None).Length - 1
            Assert.True(idx.SaveXml())
            ' With no facility filled, one empty facility element is still written.
            Assert.Equal(1, countFacilities())

            ' Two named facilities give exactly two elements, so no extra empty facility is
            ' written alongside them.
            idx.GyomuData.InstData(0).InstName = "見本庁舎"
            idx.GyomuData.InstData(1).InstName = "別棟"
            idx.GyomuData.InstData(1).BuildData(0).BuildName = "倉庫"
            Assert.True(idx.SaveXml())
            Assert.Equal(2, countFacilities())
        End Using
    End Sub

End Class
