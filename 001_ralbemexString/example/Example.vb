' The README's example: one record in mnemonic text to ISO 2709 and back, with ralbemexString.
Module Example
    Sub Main()
        Dim record() As String = {"=LDR  00000nam a2200000 a 4500", "=001  A1", "=245  10$aHello"}
        Dim iso As String = New ralbemex.String.marc2iso().c(record, System.Text.Encoding.UTF8)
        ' The ISO 2709 separators shown as #, ^ and $, the end of file left out.
        Console.WriteLine(iso.TrimEnd(ChrW(26)).Replace(ChrW(29), "#").Replace(ChrW(30), "^").Replace(ChrW(31), "$"))
        Console.WriteLine(New ralbemex.String.iso2marc().iso2marc_type(iso))
        Console.Write(New ralbemex.String.iso2marc().b(iso))
    End Sub
End Module
