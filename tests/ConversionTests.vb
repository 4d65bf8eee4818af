Imports System.IO
Imports ralbemex.String

''' <summary>
''' Each test drives the converters from the main window's menu items and checks the files left
''' beside the input and in the rpt folder, where Report names each one by the input's file name
''' plus a suffix, such as utf8.iso_marc.rda.marc_view.
''' </summary>
Public Class ConversionTests
    <Fact>
    Public Sub I2m_writes_the_mnemonic_text_and_its_reports()
        Dim iso As String = Path.Combine(Samples("utf8.iso"), "utf8.iso")
        Dim main As RDA.main_frm = Target(iso)
        Dim exe As RDA.exe_frm = Convert(main.i2m_TSM)
        Dim marc As String = File.ReadAllText(iso & "_marc")
        ' The _marc text is read as UTF-8 here, so the Chinese is compared as characters, not as
        ' the single-byte characters the converters write.
        Assert.StartsWith("=LDR  00312cam a2200121 a 4500" & vbCrLf & "=001  A0001" & vbCrLf, marc)
        Assert.Contains("=245  10$a中文書名 /$c王小明著." & vbCrLf, marc)
        ' In mnemonic text {dollar} stands for a literal dollar sign, because "$" opens a
        ' subfield.
        Assert.Contains("=500  \\$a定價 {dollar}100" & vbCrLf & "=852  ", marc)
        ' The log box's Text parts its lines with vbLf, not vbCrLf.
        Assert.Contains("檔案:" & iso & vbLf & "讀取檔案" & iso & vbLf, exe.rtb_log.Text)
        Dim report As String = Path.Combine(Folder, "rpt", "utf8.iso")
        Assert.Equal(marc, File.ReadAllText(report & ".marc_view"))
        ' i2m names a record lacking the system-number field by its second line, so record 3, the
        ' only one without 001, is listed by its 008 line.
        Assert.Contains("<p>1 records</p>" & vbCrLf & "<ol>" & vbCrLf & "<li>record 3: =008  ", File.ReadAllText(report & ".sys.err"))
        ' With no call-number tag set in RDA_UI.ini, 852 is the default, and two of the sample's
        ' three records lack it.
        Assert.Contains("<p>2 records</p>", File.ReadAllText(report & ".callno.err"))
        Assert.Equal("", File.ReadAllText(report & ".marc21.err"))
        main.Close()
    End Sub

    <Fact>
    Public Sub M2r_writes_the_rda_text_with_the_ini_options()
        Dim iso As String = Path.Combine(Samples("utf8.iso"), "utf8.iso")
        Dim main As RDA.main_frm = Target(iso)
        Convert(main.i2m_TSM)
        ' The later 040 and 245 checks hold only if these boxes reach RDA_UI.ini as
        ' Setting_set_040_rda_value and Setting_delete_245h_value set to Y, which m2r reads.
        Options(main, Sub(s)
                          s.ckb_040e_rda.Checked = True
                          s.ckb_245h_del.Checked = True
                          s.cancel_btn.PerformClick()
                      End Sub)
        Convert(main.m2r_TSM)
        Dim rda As String = File.ReadAllText(iso & "_marc.rda")
        Assert.Contains("=040  \\$aTW$bchi$cTW$erda" & vbCrLf, rda)
        Assert.Contains("=245  10$a電子資源$c李大同編." & vbCrLf, rda)
        Assert.Equal(rda, File.ReadAllText(Path.Combine(Folder, "rpt", "utf8.iso_marc.rda.marc_view")))
        ' m2r links no record, so every one is listed, each by its 001 line.
        Assert.Contains("<li>record 2: =001  A0002</li>", File.ReadAllText(Path.Combine(Folder, "rpt", "utf8.iso_marc.rda.err")))
        main.Close()
    End Sub

    <Fact>
    Public Sub R2i_gives_back_the_records_of_the_input()
        Dim iso As String = Path.Combine(Samples("utf8.iso"), "utf8.iso")
        Dim main As RDA.main_frm = Target(iso)
        Convert(main.i2m_TSM)
        Convert(main.m2r_TSM)
        Convert(main.r2i_TSM)
        ' r2i strips the file end mark from each record and adds one after the last, so the round
        ' trip gives the input's bytes plus one mark.
        Assert.Equal(File.ReadAllText(iso, Bytes) & marc2iso.FILEEND, File.ReadAllText(iso & "_marc.rda.iso", Bytes))
        Assert.Equal("", File.ReadAllText(Path.Combine(Folder, "rpt", "utf8.iso_marc.rda.can_not_iso2709")))
        main.Close()
    End Sub

    <Fact>
    Public Sub A_folder_is_merged_in_order_skipping_what_is_not_iso2709()
        Dim dir As String = Samples("utf8.iso", "not_iso.txt")
        File.Copy(Path.Combine(dir, "utf8.iso"), Path.Combine(dir, "b.iso"))
        ' An empty c.iso_marc stands for a file already converted, which the log must report as
        ' skipped.
        File.WriteAllText(Path.Combine(dir, "c.iso_marc"), "")
        Dim main As RDA.main_frm = Target(dir)
        Dim exe As RDA.exe_frm = Convert(main.i2m_TSM)
        Assert.Contains(vbLf & "非ISO 2709，這邊不處理" & vbLf, exe.rtb_log.Text)
        Assert.Contains(vbLf & "已處理過的檔案，這邊不處理" & vbLf, exe.rtb_log.Text)
        Dim merged As New Text.StringBuilder
        For Each name As String In Directory.GetFiles(dir)
            If File.Exists(name & "_marc") Then merged.Append(File.ReadAllText(name & "_marc", Bytes))
        Next
        ' utf8.iso and b.iso hold the same bytes, so the merged text is twice one file's text.
        Assert.Equal(2 * File.ReadAllText(Path.Combine(dir, "b.iso_marc")).Length, File.ReadAllText(Path.Combine(dir, "all_dir_marc")).Length)
        Assert.Equal(merged.ToString(), File.ReadAllText(Path.Combine(dir, "all_dir_marc"), Bytes))
        Convert(main.m2r_TSM)
        Convert(main.r2i_TSM)
        Dim records As String = File.ReadAllText(Path.Combine(dir, "b.iso"), Bytes)
        Assert.Equal(records & records & marc2iso.FILEEND, File.ReadAllText(Path.Combine(dir, "all_dir_marc.rda.iso"), Bytes))
        main.Close()
    End Sub

    <Fact>
    Public Sub Output_is_split_by_the_record_count_setting()
        Dim dir As String = Samples()
        Dim iso As String = Path.Combine(dir, "many.iso")
        ' 170 copies of the three-record sample make 510 records.
        File.WriteAllText(iso, String.Concat(Enumerable.Repeat(File.ReadAllText(Path.Combine(Folder, "samples", "utf8.iso"), Bytes), 170)), Bytes)
        Dim main As RDA.main_frm = Target(iso)
        Options(main, Sub(s)
                          s.cbo_output_record.SelectedItem = "500"
                          s.btn_update.PerformClick()
                          s.cancel_btn.PerformClick()
                      End Sub)
        Convert(main.i2m_TSM)
        Convert(main.m2r_TSM)
        Convert(main.r2i_TSM)
        ' Splitting on the record end mark gives one piece more than there are marks; with 500 a
        ' file r2i runs k from 0 to (510 - 1) \ 500 = 1, so 500 records go to the first file, 10
        ' to the second and no third is written.
        Assert.Equal(500, File.ReadAllText(iso & "_marc.rda_500_1.iso", Bytes).Split(marc2iso.RECEND).Length - 1)
        Assert.Equal(10, File.ReadAllText(iso & "_marc.rda_500_2.iso", Bytes).Split(marc2iso.RECEND).Length - 1)
        Assert.False(File.Exists(iso & "_marc.rda_500_3.iso"))
        main.Close()
    End Sub

    <Fact>
    Public Sub Big5_input_and_cccii_output_are_converted()
        Dim dir As String = Samples("big5.iso", "utf8.iso")
        Dim main As RDA.main_frm = Target(Path.Combine(dir, "big5.iso"))
        Options(main, Sub(s)
                          s.cbo_input_code.SelectedItem = "BIG5"
                          s.cbo_output_code.SelectedItem = "CCCII"
                          s.btn_update.PerformClick()
                          s.cancel_btn.PerformClick()
                      End Sub)
        Convert(main.i2m_TSM)
        Dim bat As String = File.ReadAllText(Path.Combine(Folder, "do.bat"))
        Dim report As String = Folder & "\rpt\big5.iso.sys.err"
        Assert.Contains("file_convert_64.exe """ & report & """  """ & report & ".tmp"" BIG5_2_UTF8 ", bat)
        Dim marc As String = File.ReadAllText(Path.Combine(dir, "big5.iso_marc"))
        Assert.Contains("=245  10$a中文書名 /$c王小明著." & vbCrLf, marc)
        Assert.Contains("王小明", File.ReadAllText(Path.Combine(Folder, "rpt", "big5.iso.marc_view")))
        Convert(main.m2r_TSM)
        Convert(main.r2i_TSM)
        Dim cccii As String = File.ReadAllText(Path.Combine(dir, "big5.iso_marc.rda.iso"), Bytes)
        ' The .rda text writes the escape with {dollar}, while the ISO file below carries a real
        ' dollar sign.
        Assert.Contains("=100  1\$a" & ChrW(27) & "{dollar}1!K3!;E!C!" & ChrW(27) & "(B", File.ReadAllText(Path.Combine(dir, "big5.iso_marc.rda")))
        Assert.Contains(ChrW(27) & "$1!K3!;E!C!" & ChrW(27) & "(B", cccii)
        ' Read as UTF-8 by default, the CCCII output must hold no Unicode ideograph.
        Assert.DoesNotContain("王", File.ReadAllText(Path.Combine(dir, "big5.iso_marc.rda.iso")))
        main.Close()
    End Sub
End Class
