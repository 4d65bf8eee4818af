Imports System.IO
Imports System.Reflection
Imports ralbemex.String

''' <summary>
''' Drives the report menus after real conversions and checks what the reports show. A test picks a
''' target through Target and runs conversions through Convert, which enables report items. It then
''' clicks a report item and reads either the main window's txt1 or the report window that Shown
''' finds. For a folder target, a report first opens a use_file_frm list. The Dialogs handler reads
''' that list, selects a row through Click and presses btn_view.
''' </summary>
Public Class ReportTests
    ''' <summary>The report window the last click opened.</summary>
    Private Shared Function Shown() As RDA.rpt_frm
        ' Application.OpenForms keeps forms in the order they opened, so Last gives the report
        ' that the latest click brought up.
        Dim report As RDA.rpt_frm = Application.OpenForms.OfType(Of RDA.rpt_frm)().Last()
        report.Close()
        Return report
    End Function

    ''' <summary>A left click on a file's row of the list, as the mouse gives it.</summary>
    Private Shared Sub Click(ByVal pick As RDA.use_file_frm, ByVal row As Integer)
        ' The point is taken from the displayed rectangle of the col_file cell. For a row that is
        ' not on screen the rectangle is empty, and the press lands at 2,2 near the grid's corner.
        ' The 2-pixel offset keeps the press off the cell border.
        Dim cell As System.Drawing.Rectangle = pick.dgv_file.GetCellDisplayRectangle(pick.dgv_file.Columns("col_file").Index, row, False)
        Dim press As New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0)
        For Each name As String In {"OnMouseDown", "OnMouseUp"}
            ' OnMouseDown and OnMouseUp are protected members of DataGridView, so reflection calls
            ' them with the same event arguments, one after the other.
            GetType(DataGridView).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pick.dgv_file, {press})
        Next
    End Sub

    <Fact>
    Public Sub Single_file_reports_show_what_the_conversions_wrote()
        Dim iso As String = Path.Combine(Samples("utf8.iso"), "utf8.iso")
        Dim main As RDA.main_frm = Target(iso)
        Convert(main.i2m_TSM)
        ' After i2m alone, only its own two report items are enabled. The m2r and r2i reports wait
        ' for their conversions.
        Assert.True(main.rpt_i2m_TSM.Enabled And main.無系統號的清單TSM.Enabled)
        Assert.False(main.rpt_m2r_TSM.Enabled Or main.轉換有問題報表TSM.Enabled Or main.rpt_r2i_TSM.Enabled Or main.ISO轉換失敗報表TSM.Enabled)
        main.rpt_i2m_TSM.PerformClick()
        Assert.Contains("=245  10$a中文書名 /$c王小明著." & vbCrLf, main.txt1.Text)
        main.無系統號的清單TSM.PerformClick()
        Dim report As RDA.rpt_frm = Shown()
        Assert.Equal("來源書目格式驗證→無系統號的清單", report.Text)
        Assert.Contains("<li>record 3: =008  200101s2022", report.rtb_log.Text)
        Convert(main.m2r_TSM)
        Convert(main.r2i_TSM)
        Assert.True(main.rpt_r2i_TSM.Enabled And main.ISO轉換失敗報表TSM.Enabled And main.轉換有問題報表TSM.Enabled)
        main.轉換有問題報表TSM.PerformClick()
        Assert.Contains("<li>record 2: =001  A0002</li>", Shown().rtb_log.Text)
        main.rpt_m2r_TSM.PerformClick()
        Assert.Contains("=100  1\$a王小明" & vbCrLf, main.txt1.Text)
        main.rpt_r2i_TSM.PerformClick()
        ' In ISO 2709 the leader opens the record, and its first five digits give the record
        ' length, 312 here.
        Assert.StartsWith("00312cam a2200121 a 4500", main.txt1.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub Folder_reports_are_picked_in_a_list()
        Dim dir As String = Samples("utf8.iso")
        ' The leader has letters where ISO 2709 puts the five-digit base address. The directory
        ' entry 245000600000 means tag 245, length 0006 and start 00000. The field is 6
        ' characters: "10", the subfield mark, "aX" and the field end.
        Dim bad As String = "00060cam a22abcde a 4500" & "245000600000" & marc2iso.FLDEND & "10" & marc2iso.SUBFLD & "aX" & marc2iso.FLDEND & marc2iso.RECEND
        ' Bytes writes one byte per character, so the separator characters keep their values on
        ' disk.
        File.WriteAllText(Path.Combine(dir, "bad.iso"), bad, Bytes)
        Dim main As RDA.main_frm = Target(dir)
        Convert(main.i2m_TSM)
        Dim listed As New List(Of String)
        Using dialogs As New Dialogs(Sub(f)
                                         Dim pick As RDA.use_file_frm = f
                                         For Each row As DataGridViewRow In pick.dgv_file.Rows
                                             listed.Add(CStr(row.Cells("col_file").Value))
                                         Next
                                         ' The list order is not fixed, so the row to click is
                                         ' found by name. The assert below sorts the names before
                                         ' comparing.
                                         Click(pick, listed.IndexOf("bad.iso"))
                                         pick.btn_view.PerformClick()
                                     End Sub)
            main.ISO2709解析錯誤TSM.PerformClick()
        End Using
        Assert.Equal({"bad.iso", "utf8.iso"}, listed.OrderBy(Function(name) name).ToArray())
        Dim report As RDA.rpt_frm = Shown()
        ' The parse-error report shows the record as read, without its record terminator, after
        ' its number.
        Assert.Equal("record 1: " & bad.TrimEnd(marc2iso.RECEND) & vbCrLf, report.rtb_log.Text)
        Using dialogs As New Dialogs(Sub(f)
                                         ' The one row listed, current as the list opens.
                                         Dim pick As RDA.use_file_frm = f
                                         Click(pick, 0)
                                         pick.btn_view.PerformClick()
                                     End Sub)
            main.無欄位245的清單TSM.PerformClick()
        End Using
        Assert.Contains("<li>record 3: =008  ", Shown().rtb_log.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub A_cancelled_list_leaves_the_next_report_whole()
        Dim main As RDA.main_frm = Target(Samples("utf8.iso", "not_iso.txt"))
        Convert(main.i2m_TSM)
        Using dialogs As New Dialogs("btn_close")
            main.ISO2709解析錯誤TSM.PerformClick()
        End Using
        Using dialogs As New Dialogs(Sub(f)
                                         Dim pick As RDA.use_file_frm = f
                                         Click(pick, 0)
                                         pick.btn_view.PerformClick()
                                     End Sub)
            main.無欄位245的清單TSM.PerformClick()
        End Using
        Assert.Contains("<li>record 3: =008  ", Shown().rtb_log.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub Failed_cccii_records_are_shown_converted_back()
        Dim dir As String = Samples()
        Dim iso As String = Path.Combine(dir, "x.iso")
        File.WriteAllText(iso, "")
        ' An empty ISO file gives a target to choose. The _marc.rda file that r2i reads is written
        ' directly, with a malformed leader so that the record fails.
        File.WriteAllText(iso & "_marc.rda", "=LDR  bad" & vbCrLf & "=245  10$a中文" & vbCrLf)
        Dim main As RDA.main_frm = Target(iso)
        Options(main, Sub(s)
                          s.cbo_output_code.SelectedItem = "CCCII"
                          s.btn_update.PerformClick()
                          s.cancel_btn.PerformClick()
                      End Sub)
        Convert(main.r2i_TSM)
        ' The failed record is kept in the rpt folder in the CCCII output code chosen above.
        Assert.Contains(ChrW(27) & "{dollar}1!04!BX" & ChrW(27) & "(B", File.ReadAllText(Path.Combine(Folder, "rpt", "x.iso_marc.rda.can_not_iso2709")))
        main.ISO轉換失敗報表TSM.PerformClick()
        ' The failure report turns the kept record back, so txt1 shows the 245 text as it was
        ' written.
        Assert.Contains("=245  10$a中文" & Environment.NewLine, main.txt1.Text)
        main.Close()
    End Sub
End Class
