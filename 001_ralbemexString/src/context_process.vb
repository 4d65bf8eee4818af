' Normalises text lines by trimming each one, removing embedded CRLF pairs and collapsing runs of
' blank lines, then joins the lines with CRLF.
Imports ralbemex.[String]
Imports System.Text

Public Class Context_process
    Dim regex As System.Text.RegularExpressions.Regex
    Dim match As System.Text.RegularExpressions.Match

    Public Function marc_trim(ByVal marc_str() As String) As String
        Dim SBC As New StringBuilder(CInt((marc_str.ToString.Length / 1000) * 1.5))
        Dim last_is_null As Boolean = False
        Dim word As String

        For i As Integer = 0 To marc_str.Length - 1
            word = Trim(marc_str(i).Replace(vbCrLf, ""))

            If Not word = "" Then
                SBC.Append(word & vbCrLf)
                last_is_null = False
            Else
                ' Only the first blank line of a run writes a CRLF, and the flag resets after a
                ' non-empty line, so three blanks in a row become one.
                If last_is_null = False Then
                    SBC.Append(vbCrLf)
                    last_is_null = True
                End If
            End If
        Next
        Return SBC.ToString
    End Function
End Class
