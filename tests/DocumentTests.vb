''' <summary>
''' 図面フォルダ・資料フォルダの一括作成、保存と読込
''' </summary>
Public Class DocumentTests

    <Fact>
    Public Sub DrawingAddFileNameListsDrawingFilesOfFolder()
        Using tmp As New TempFolder
            Dim draw As New Drawing(tmp.Path, True)
            ' Saving creates the DRAWINGF folder and writes its DTD there.
            Assert.True(draw.SaveXml())
            Assert.True(File.Exists(Path.Combine(tmp.Path, "DRAWINGF", "DRAW_B04.DTD")))
            tmp.Touch("DRAWINGF", "D0001.PDF")
            tmp.Touch("DRAWINGF", "D0002.P21")
            ' Two drawing files and a text file are created to show which extensions AddFileName
            ' takes.
            tmp.Touch("DRAWINGF", "MEMO.TXT")

            ' AddFileName scans DRAWINGF and keeps the PDF and P21 files while skipping the TXT
            ' file.
            draw.AddFileName()

            Dim names As String() = draw.GetFileNameList()
            ' The names are sorted because their order is not part of the check.
            Array.Sort(names)
            Assert.Equal({"D0001.PDF", "D0002.P21"}, names)
        End Using
    End Sub

    <Fact>
    Public Sub DrawingRoundTrip()
        Using tmp As New TempFolder
            Dim draw As New Drawing(tmp.Path, True)
            With draw.DrawData(0)
                .DrawName = "1階平面図"
                .DrawKind = "平面図"
                ' A comma-separated floor list is stored and read back as the same single string.
                .DrawFloor = "1,2"
                .DrawExist = "1"
                .DrawFile = "D0001.PDF"
                .OriginalData(0).FileName = "D0001.DWG"
                .OriginalData(0).SoftName = "CAD"
                .Other.Accept = "説明"
                .Other.ReservedData(0).Text = "予備"
            End With
            Assert.True(draw.SaveXml())

            ' The loader is given the same flag that the constructor received.
            Dim back As Drawing = Utility.LoadDrawingData(tmp.Path, True)
            With back.DrawData(0)
                Assert.Equal("1階平面図", .DrawName)
                Assert.Equal("1,2", .DrawFloor)
                Assert.Equal("D0001.PDF", .DrawFile)
                Assert.Equal("D0001.DWG", .OriginalData(0).FileName)
                Assert.Equal("説明", .Other.Accept)
                Assert.Equal("予備", .Other.ReservedData(0).Text)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub ReportRoundTripConstruction()
        Using tmp As New TempFolder
            Dim rep As New Report(ComData.enmFileKind.FILE_PLAN, tmp.Path, True)
            With rep.ShiryoData(0)
                .MaterialBKind = "総合施工計画書"
                .MaterialSKind = "仮設"
                .MaterialName = "総合施工計画書"
                .FileName = "PLAN0001.PDF"
                .OriginalData(0).FileName = "PLAN0001.DOC"
                .Other.Accept = "説明"
            End With
            Assert.True(rep.SaveXml())
            ' The plan report writes its own DTD into the PLAN folder.
            Assert.True(File.Exists(Path.Combine(tmp.Path, "PLAN", "PLAN_B04.DTD")))

            ' LoadReportData returns the reports keyed by folder name, here PLAN.
            Dim back As Report = Utility.LoadReportData(tmp.Path, True)("PLAN")
            With back.ShiryoData(0)
                Assert.Equal("総合施工計画書", .MaterialBKind)
                Assert.Equal("仮設", .MaterialSKind)
                Assert.Equal("PLAN0001.PDF", .FileName)
                Assert.Equal("PLAN0001.DOC", .OriginalData(0).FileName)
                Assert.Equal("説明", .Other.Accept)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub ReportRoundTripDesignWork()
        Using tmp As New TempFolder
            Dim rep As New Report(ComData.enmFileKind.FILE_REPORT, tmp.Path, False)
            ' Saving first creates the REPORT folder, so the touched PDF lands where AddFileName
            ' looks.
            Assert.True(rep.SaveXml())
            tmp.Touch("REPORT", "REP0001.PDF")
            ' AddFileName fills FileName of the first entry from the file it finds.
            rep.AddFileName()
            With rep.ShiryoData(0)
                Assert.Equal("REP0001.PDF", .FileName)
                .MaterialBKind = "基本設計"
                .MaterialSKind = "基本設計説明書"
                ' The date is entered with slashes and no zero padding, and it is read back
                ' hyphenated and zero-padded.
                .CreateDate = "2026/4/1"
            End With
            Assert.True(rep.SaveXml())

            Dim back As Report = Utility.LoadReportData(tmp.Path, False)("REPORT")
            With back.ShiryoData(0)
                Assert.Equal("基本設計", .MaterialBKind)
                Assert.Equal("基本設計説明書", .MaterialSKind)
                Assert.Equal("2026-04-01", .CreateDate)
                Assert.Equal("REP0001.PDF", .FileName)
            End With
        End Using
    End Sub

End Class
