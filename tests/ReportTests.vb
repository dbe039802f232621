''' <summary>
''' Reports of the scanned computer: HTML and RTF from its history file, Excel from its lists.
''' </summary>
Public Class ReportTests

    <Fact>
    Public Sub HtmlAndRtfReportsTransformTheHistory()
        OnUi(Sub()
                 Dim f As NewMainForm = ManagementTests.Scan()
                 Dim html As String = Path.Combine(Network, "relatorio.htm"), rtf As String = Path.Combine(Network, "relatorio.rtf")
                 ' NextFileName is set to the path each report click is expected to write: first
                 ' the HTML file, then the RTF file.
                 NextFileName = html
                 f.mnui_HTMLReport.PerformClick()
                 NextFileName = rtf
                 f.RTFReportToolStripMenuItem.PerformClick()
                 ' The RTF file is windows-1252 without a byte-order mark, as its header says.
                 Dim rtfText As String = Text.Encoding.GetEncoding(1252).GetString(File.ReadAllBytes(rtf))
                 For Each report In {File.ReadAllText(html), rtfText}
                     Assert.Contains("ESTACAO01", report)
                     Assert.Contains("EX-7010 Desktop", report)
                     Assert.Contains("Diretório Ativo", report)
                     ' _x0020_ is how XML encodes a space inside a name, such as a table named
                     ' Diretório Ativo. Its absence shows the reports turn such names back into
                     ' spaces.
                     Assert.DoesNotContain("_x0020_", report)
                 Next
                 Assert.Contains("<td>Modelo</td>", File.ReadAllText(html))
                 Assert.StartsWith("{\rtf1\ansi\ansicpg1252", rtfText)
                 ' RTF doubles each backslash, so the mapped path \\servidor\dados becomes
                 ' \\\\servidor\\dados, followed here by the \tab control word.
                 Assert.Contains("\\\\servidor\\dados\tab", rtfText)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExcelReportHasOneSheetPerFilledList()
        OnUi(Sub()
                 Dim f As NewMainForm = ManagementTests.Scan()
                 f.ExcelReportToolStripMenuItem.PerformClick()
                 Dim book = Microsoft.Office.Interop.Excel.Application.Last.Workbooks(1)
                 Dim lists As ListView() = {f.lv_Summary, f.lv_Services, f.lv_Processes, f.lv_Updates, f.lv_Env, f.lv_Software, f.lv_UsersGroups, f.lv_Codecs, f.lv_Disks, f.lv_Startup, f.lv_GPO}
                 ' Each filled list is expected to become a sheet added in front of the others. So
                 ' names come in reverse list order, with the workbook's own Sheet1 last. Empty
                 ' lists get no sheet.
                 Dim expected As String() = lists.Where(Function(l) l.Items.Count > 0).Select(Function(l) l.Name).Reverse().Concat({"Sheet1"}).ToArray()
                 Assert.Equal(expected, Enumerable.Range(1, book.Worksheets.Count).Select(Function(i) book.Worksheets(i).Name).ToArray())
                 Dim sheet = book.Worksheets("lv_Summary")
                 ' Row 1 holds the column headers and items start at row 2: the item text in
                 ' column a, its subitems from column b.
                 Assert.Equal(f.lv_Summary.Columns(0).Text, sheet.Range("a1").Value)
                 Assert.Equal("Nome Computador", sheet.Range("a2").Value)
                 Assert.Equal("ESTACAO01", sheet.Range("b2").Value)
                 ' The shown workbook is left where a run can read it.
                 Dim shown As String() = File.ReadAllLines(Path.Combine(Network, "excel.txt"))
                 Assert.Equal(expected, shown.Where(Function(l) l.StartsWith("lv_") OrElse l = "Sheet1").ToArray())
                 Assert.Contains("Nome Computador" & vbTab & "ESTACAO01", shown)
                 ' Past column z the letters go on with aa, ab.
                 Dim wide As New ListView With {.Name = "lv_Wide"}
                 For c As Integer = 1 To 28
                     wide.Columns.Add("c" & c)
                 Next
                 wide.Items.Add(New ListViewItem(Enumerable.Range(1, 28).Select(Function(c) "v" & c).ToArray()))
                 ' Column 27 is aa and column 28 is ab. So headers c27 and c28 land in aa1 and
                 ' ab1, and values v27 and v28 in aa2 and ab2.
                 Non_Form_Routines.ExportListViewToExcel(wide, book, Microsoft.Office.Interop.Excel.Application.Last)
                 Assert.Equal("c27", book.Worksheets("lv_Wide").Range("aa1").Value)
                 Assert.Equal("v28", book.Worksheets("lv_Wide").Range("ab2").Value)
             End Sub)
    End Sub

End Class
