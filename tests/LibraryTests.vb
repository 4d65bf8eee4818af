Imports System.Text
Imports ralbemex.String

''' <summary>
''' The tests call the ralbemex.String classes directly, mostly on mnemonic lines built inline, with
''' Bytes keeping one character a byte so that offsets and lengths count bytes.
''' </summary>
Public Class LibraryTests
    ''' <summary>
    ''' Length and base address are zeros here; the leader tests compare against the leader the
    ''' library writes.
    ''' </summary>
    Private Shared ReadOnly Leader As String = "=LDR  00000nam a2200000 a 4500"
    ''' <summary>The CCCII tables that ship in the program's parameter folder.</summary>
    Private Shared ReadOnly Cccii_table As String = String.Join("#", IO.File.ReadAllLines(IO.Path.Combine(Folder, "para", "CCCII_2_UTF8.txt")))
    ''' <summary>
    ''' Joined by "#" as file_convert's Table joins the same file, so these tests feed the CCCII
    ''' classes what the converter does.
    ''' </summary>
    Private Shared ReadOnly Unicode_table As String = String.Join("#", IO.File.ReadAllLines(IO.Path.Combine(Folder, "para", "UTF8_2_CCCII.txt")))
    ''' <summary>
    ''' These escape sequences bracket each run of CCCII characters, with {dollar} in place of the
    ''' literal "$".
    ''' </summary>
    Private Shared ReadOnly Start As String = ChrW(27) & "{dollar}1", Finish As String = ChrW(27) & "(B"

    ''' <summary>
    ''' A ParamArray lets a test pass one record's lines inline, with "" between records.
    ''' </summary>
    Private Shared Function Iso(ParamArray lines() As String) As String
        Return New marc2iso().c(lines, Bytes)
    End Function

    <Fact>
    Public Sub Iso2709_to_mnemonic_text_and_back()
        ' Read with Bytes, each UTF-8 byte of the sample becomes one character, which is why the
        ' 500 field below is matched against the UTF-8 bytes of its text.
        Dim sample As String = IO.File.ReadAllText(IO.Path.Combine(Folder, "samples", "utf8.iso"), Bytes)
        Dim text As String = New iso2marc().b(sample)
        Assert.StartsWith("=LDR  00312cam a2200121 a 4500" & vbCrLf & "=001  A0001" & vbCrLf & "=008  200101s2020\\\\ch\a", text)
        Assert.Contains(vbCrLf & "=500  \\$a" & Bytes.GetString(Encoding.UTF8.GetBytes("定價")) & " {dollar}100" & vbCrLf, text)
        ' Splitting on vbCrLf gives back the lines, and written again they must equal the sample
        ' followed by one file end mark.
        Assert.Equal(sample & marc2iso.FILEEND, Iso(text.Split({vbCrLf}, StringSplitOptions.None)))
    End Sub

    <Fact>
    Public Sub Format_is_told_by_the_first_record_holding_a_pair()
        Assert.Equal("MARC21", New iso2marc().iso2marc_type(Iso(Leader, "=245  10$aT", "=260  \\$aP")))
        ' The first record holds only 001, so the answer comes from the second, whose 200 and 210
        ' mark CMARC.
        Assert.Equal("CMARC", New iso2marc().iso2marc_type(Iso(Leader, "=001  A1", "", Leader, "=200  1\$aT", "=210  \\$aP")))
    End Sub

    <Fact>
    Public Sub Leaders_are_rebuilt_from_the_bytes_marc2iso_writes()
        Dim lines() As String = {Leader, "=001  A{dollar}1", "=245  10$aPrice {dollar}5"}
        Dim fixed As String = New fix_ldr().fix_marc(lines, Bytes, 46)
        ' The leader is the first 24 characters of the written record; the {dollar} in 001 stays
        ' as it is.
        Assert.StartsWith("=LDR  " & Iso(lines).Substring(0, 24) & vbCrLf & "=001  A{dollar}1" & vbCrLf, fixed)
    End Sub

    <Fact>
    Public Sub A_record_without_leader_gets_one_counting_its_first_line()
        Dim fixed As String = New fix_ldr().fix_marc({"=008  200101s2020\\\\ch{dollar}", "=245  10$aTitle"}, Bytes, 46)
        Dim written As String = Iso(fixed.Split({vbCrLf}, StringSplitOptions.None))
        Assert.Equal("=LDR  " & written.Substring(0, 24) & vbCrLf & "=008  200101s2020\\\\ch{dollar}" & vbCrLf & "=245  10$aTitle" & vbCrLf, fixed)
        ' Leader positions 5 to 11: status n, type a, level m, two blanks, then indicator count 2
        ' and subfield code count 2.
        Assert.Equal("nam  22", written.Substring(5, 7))
        ' Two such records sharing their first line get one leader each.
        fixed = New fix_ldr().fix_marc({"=008  same", "=245  10$aA", "", "=008  same", "=245  10$aBB"}, Bytes, 46)
        ' Counting "=LDR  " by splitting gives one piece more than there are leaders, so 2 means
        ' each record got its own.
        Assert.Equal(2, fixed.Split({"=LDR  "}, StringSplitOptions.None).Length - 1)
    End Sub

    <Fact>
    Public Sub Fields_and_subfields_are_edited()
        Dim fix As New fix_ldr()
        Dim lines() As String = {Leader, "=040  \\$aTW$eaacr", "=245  10$aGone with the wind /$cM.", "=410  \\$aSeries", "=500  \\$aNote"}
        ' Each edit returns a count of 1 here: $eaacr is removed before $erda is added, and
        ' add_title_h puts $h before the " /" that ends 245 $a.
        Assert.Equal(1, fix.edit_subcode(lines, "040  ", "e", "", "REMOVE"))
        Assert.Equal(1, fix.edit_subcode(lines, "040  ", "e", "rda", "ADD"))
        Assert.Equal(1, fix.add_title_h(lines, "245"))
        Assert.Equal("=040  \\$aTW$erda", lines(1))
        Assert.Equal("=245  10$aGone with the wind$h[electronic resource] /$cM.", lines(2))
        Assert.Equal(1, fix.delete_utility(lines, "", "500", ""))
        fix.get_marc_version(lines)
        ' Five elements became three, with neither 410 nor 500, so the array itself is replaced
        ' through the parameter, not only its elements.
        Assert.Equal({Leader, "=040  \\$aTW$erda", "=245  10$aGone with the wind$h[electronic resource] /$cM."}, lines)
        Dim marc_data As String = ""
        ' BEFORE puts the new 245 ahead of 300, the next higher tag, and the result comes back
        ' through marc_data.
        Assert.Equal(1, fix.add_utility({Leader, "=001  A1", "=300  \\$a1 v.", ""}, marc_data, "245", "10$aT", "BEFORE", True))
        Assert.Contains("=001  A1" & vbCrLf & "=245  10$aT" & vbCrLf & "=300  \\$a1 v.", marc_data)
        ' A record without leader is kept as it is.
        Assert.Equal(0, fix.add_utility({"=001  A1", "=300  \\$a1 v."}, marc_data, "500", "\\$aN", "BEHIND", True))
        ' marc_data now holds only this record, so each call replaces what the last one left.
        Assert.Equal("=001  A1" & vbCrLf & "=300  \\$a1 v." & vbCrLf, marc_data)
        ' check_marc answers "OK" for text with a 200 and a 210 and no leader.
        Assert.Equal("OK", fix.check_marc("=200  1\$aT" & vbCrLf & "=210  \\$aP"))
    End Sub

    <Fact>
    Public Sub Cmarc_fields_100_and_805_are_filled()
        Dim fix As New fix_ldr()
        Dim lines() As String = {"=100  \\$a20200101d2020    em y0chiy0110    ea", "=805  \\$aOld$zKeep"}
        ' The date after $a is replaced and the four blank positions after 2020 are written as
        ' backslashes.
        fix.process_cmarc100_f8(lines, "20211231")
        Assert.StartsWith("=100  \\$a20211231d2020\\\\em", lines(0))
        fix.process_cmarc805(lines, "New", "B", "")
        ' $b goes before $a while $z keeps its value; an empty third value adds no $f.
        Assert.Equal("=805  \\$bB$aNew$zKeep", lines(1))
        fix.process_cmarc805(lines, "zZ")
        ' In the single-string form the first character is the code and the rest its value, so
        ' "zZ" replaces $zKeep with $zZ.
        Assert.Equal("=805  \\$bB$aNew$zZ", lines(1))
    End Sub

    <Fact>
    Public Sub Each_805_line_gets_the_order_of_its_own_codes()
        Dim lines() As String = {"=805  \\$zK0", "", "=805  \\$aOldA$zK1"}
        Call New fix_ldr().process_cmarc805(lines, "NA", "NB", "NF")
        ' The line holding only $z gets $a, $b and $f in code order, while the line that held $a
        ' gets $b and $f first; the blank line between them stays.
        Assert.Equal({"=805  \\$aNA$bNB$fNF$zK0", "", "=805  \\$bNB$fNF$aNA$zK1"}, lines)
    End Sub

    <Fact>
    Public Sub Deleting_nothing_leaves_the_lines_as_they_are()
        Dim lines() As String = {"=001  A1", "", "", "=245  10$aT"}
        Assert.Equal(0, New fix_ldr().delete_utility(lines, "", "500", ""))
        ' No 500 is found, so 0 comes back and neither blank line is folded.
        Assert.Equal({"=001  A1", "", "", "=245  10$aT"}, lines)
    End Sub

    <Fact>
    Public Sub An_805_without_the_given_codes_keeps_its_tag_and_subfields()
        Dim lines() As String = {"=805  \\$zKeep"}
        Call New fix_ldr().process_cmarc805(lines, "aNew")
        Assert.Equal("=805  \\$zKeep$aNew", lines(0))
    End Sub

    <Fact>
    Public Sub Cccii_to_unicode_and_back()
        Dim count As Integer = 0
        Dim cccii() As String = New UNI_2_CCCII().convert({"=245  10$a中文 /$c王"}, Unicode_table, count)
        ' "中文" becomes one bracketed run and "王" another, with " /$c" left between them.
        Assert.Equal("=245  10$a" & Start & "!04!BX" & Finish & " /$c" & Start & "!K3" & Finish, cccii(0))
        ' The back conversion adds a trailing "" element, which file_convert drops when it joins
        ' all lines but the last.
        Assert.Equal({"=245  10$a中文 /$c王", ""}, New CCCII_2_UNI().convert({cccii(0)}, Cccii_table, count))
        Dim marc8 As String = cccii(0).Replace("{dollar}", "$")
        ' The _file classes work on text with a real "$" and end their output with vbLf.
        Assert.Equal(marc8 & vbLf, String.Join(vbLf, New UNI_2_CCCII_file().convert({"=245  10$a中文 /$c王"}, Unicode_table, count)).Replace("{dollar}", "$"))
        Dim errors As String = ""
        Assert.Equal("=245  10$a中文 /$c王" & vbLf, New CCCII_2_UNI_file().convert({marc8}, Cccii_table, count, errors))
        ' Every character was in the tables, so count is still 0 after four calls.
        Assert.Equal(0, count)
    End Sub

    <Fact>
    Public Sub Characters_missing_from_the_table_are_counted()
        Dim count As Integer = 0
        Call New UNI_2_CCCII().convert({"=245  10$a中丁"}, Unicode_table, count)
        Call New UNI_2_CCCII_file().convert({"=245  10$a丁"}, Unicode_table, count)
        ' count is passed by reference and adds up across calls: "丁" is missing from the table in
        ' each of the two calls, giving 2.
        Assert.Equal(2, count)
    End Sub

    <Fact>
    Public Sub Edition_tags_are_swapped()
        Dim marc_data As String = ""
        Dim swap As New marc3_2_marc4()
        Assert.Equal(1, swap.d({"=410  \\$aSeries", "=510  1\$aOther"}, marc_data, "MARC三版", "510;410=11;00"))
        ' marc_data gets both lines, the 410 unchanged and the 510 written as 410 with indicators
        ' 00.
        Assert.Equal("=410  \\$aSeries" & vbCrLf & "=410  00$aOther" & vbCrLf, marc_data)
        ' A later call maps by its own parameters.
        Assert.Equal(1, swap.d({"=510  1\$aOther"}, marc_data, "MARC三版", "510;440=11;22"))
        ' Only this call's line is expected, with 440 and 22 from its own parameters.
        Assert.Equal("=440  22$aOther" & vbCrLf, marc_data)
    End Sub

    <Fact>
    Public Sub Records_lacking_a_required_field_are_counted()
        ' Three records, each opened by the leader: the first has 245 $a, the second a 245 with
        ' only $b, the third no 245.
        Dim text As String = Leader & vbLf & "=245  10$aT" & vbLf & Leader & vbLf & "=245  10$bS" & vbLf & Leader & vbLf & "=300  \\$a1 v." & vbLf
        Dim required As New necessary()
        Assert.Equal("2", required.f(text, "245;a"))
        ' A later call counts by its own rules.
        Assert.Equal("2", required.f(text, "300"))
    End Sub

    ''' <summary>
    ''' Settings lines are tag;code;heading, 008;40 sets a minimum length and 245;a a required
    ''' subfield; Fill writes into the four columns.
    ''' </summary>
    Private Shared Function Checked(ByVal text As String) As DataTable
        Dim view As New View_List()
        view.get_para_hashtable("245;a;題名" & vbCrLf & "6XX;a;主題")
        view.get_len_hashtable("008;40")
        view.get_necessary_hashtable("245;a")
        Dim dt As New DataTable()
        For i As Integer = 0 To 3
            dt.Columns.Add()
        Next
        Return view.Fill(text, dt)
    End Function

    <Fact>
    Public Sub Record_check_table_is_filled()
        Dim dt As DataTable = Checked(Leader & vbLf & "=008  short" & vbLf & "=245  10$aTitle" & vbLf & Leader & vbLf & "=500  \\$aN" & vbLf)
        ' Columns hold the record number, the 245 title, the 6XX value and the messages, here the
        ' short 008.
        Assert.Equal({"1", "Title", "", "008長度小於40"}, dt.Rows(0).ItemArray)
        ' The second record has no 245 $a, so its fourth column carries the required-field
        ' message.
        Assert.Equal("245$a,有必欄位沒填", dt.Rows(1)(3))
    End Sub

    <Fact>
    Public Sub A_wildcard_column_is_filled()
        ' The 6XX setting matches the 650 line, whose $a fills the third column.
        Assert.Equal("Topic", Checked(Leader & vbLf & "=245  10$aT" & vbLf & "=650  \0$aTopic" & vbLf).Rows(0)(2))
    End Sub

    <Fact>
    Public Sub Book_list_has_a_row_a_held_line()
        Dim text As String = Leader & vbLf & "=245  10$aTitle" & vbLf & "=852  \\$h111$iA" & vbLf & "=852  \\$h222$iB" & vbLf
        ' The header row holds the headings; each held 852 line gives its own row, repeating the
        ' 245 title.
        Assert.Equal("題名" & vbTab & "索書號" & vbCrLf & "Title" & vbTab & "111" & vbTab & vbCrLf & "Title" & vbTab & "222" & vbTab & vbCrLf,
                     New book().marc2book2(text, "245;a;題名;F" & vbCrLf & "852;h;索書號;R"))
        ' Held lines of two tags, each read under its own; a blank settings line adds no column.
        text = Leader & vbLf & "=245  10$aTitle" & vbLf & "=852  \\$h111" & vbLf & "=650  \0$aTopic" & vbLf
        Dim settings As String = "245;a;題名;F" & vbCrLf & vbCrLf & "852;h;索書號;R" & vbCrLf & "650;a;主題;R"
        Dim rows As String = "Title" & vbTab & "111" & vbTab & vbTab & vbCrLf & "Title" & vbTab & vbTab & "Topic" & vbTab & vbCrLf
        Dim list As New book()
        ' The 852 and 650 lines each fill only their own column in their own row, leaving the
        ' other one empty.
        Assert.Equal("題名" & vbTab & "索書號" & vbTab & "主題" & vbCrLf & rows, list.marc2book2(text, settings))
        ' Again on the same instance, by the older list.
        Assert.Equal("題名" & vbTab & "索書號" & vbTab & "主題" & vbCrLf & rows, list.marc2book(text, settings))
    End Sub

    <Fact>
    Public Sub Labels_come_from_every_settings_line()
        Dim text As String = Leader & vbLf & "=245  10$aTitle" & vbLf & "=852  \\$h111$iA" & vbLf
        Dim labels As New label()
        ' Values from both settings lines must appear on the sheet.
        Dim sheet As String = labels.marc2label(text, "245;a;#" & vbCrLf & "852;h;#", 3, "N", "False")
        Assert.Contains("111", sheet)
        Assert.Contains("Title", sheet)
        ' Again on the same instance, with a value ending in a dot broken at dots.
        Assert.Contains("Title.", labels.marc2label(text.Replace("$aTitle", "$aTitle."), "245;a;#", 3, "N", "True"))
        ' The eight-line labels, one a row.
        Assert.Contains("Title", New label().marc2label_nctu(text, "245;a", 1, "N", "False"))
    End Sub

    <Fact>
    Public Sub Batch_modify_copies_from_the_first_source_found()
        ' Rules are parted by "#"; with no 100 present, 700 is the first source found in 100-700,
        ' so its $a fills 095.
        Dim rows() As String = New batch_modify().batch(Leader & vbLf & "=245  10$aTitle" & vbLf & "=700  1\$aAuthor" & vbLf, "", "245;a=246;a#100-700;a=095;a", "")
        Assert.Contains("=246  \\$aTitle", rows)
        Assert.Contains("=095  \\$aAuthor", rows)
    End Sub

    <Fact>
    Public Sub Author_codes_and_their_unmatched_characters()
        Dim author As New get_author_con()
        ' With the table 王;1010#李;4040, "10" comes from 王's code and "40" from 李's, giving
        ' "1040#".
        Assert.Equal("1040#", author.batch("王李", "王;1010#李;4040", "四角號碼"))
        ' "丁" is not in the table, so it is listed after "#".
        Assert.Equal("10#丁", author.batch("王丁", "王;1010#李;4040", "四角號碼"))
        ' The first call again gives the same answer, so nothing unmatched is kept from the call
        ' before.
        Assert.Equal("1040#", author.batch("王李", "王;1010#李;4040", "四角號碼"))
    End Sub

    <Fact>
    Public Sub Lines_are_trimmed_and_blank_runs_folded()
        ' Each line is trimmed, and the blank and space-only lines between fields fold into one
        ' blank line.
        Assert.Equal("=001  A1" & vbCrLf & vbCrLf & "=245  10$aT" & vbCrLf, New Context_process().marc_trim({" =001  A1 ", "", " ", "=245  10$aT"}))
    End Sub

    <Fact>
    Public Sub Dates_are_written_as_digits()
        Dim dates As New DateConvertUtil()
        Assert.Matches("^20\d{6}$", dates.Get8DigitDate())
        ' The 6-digit date is the 8-digit one without its first two digits, and the 14-digit form
        ' adds six more digits after it.
        Assert.Equal(dates.Get8DigitDate().Substring(2), dates.Get6DigitDate())
        Assert.Matches("^" & dates.Get8DigitDate() & "\d{6}$", dates.Get14DigitDate())
    End Sub
End Class
