''' <summary>
''' Formats the current local date and time as compact digit strings of eight, six or fourteen
''' characters.
''' </summary>
Public Class DateConvertUtil
    Public Function Get8DigitDate() As String
        Return DateTime.Now.ToString("yyyyMMdd")
    End Function


    Public Function Get6DigitDate() As String
        Return DateTime.Now.ToString("yyMMdd")
    End Function


    Public Function Get14DigitDate() As String
        Return DateTime.Now.ToString("yyyyMMddHHmmss")
    End Function

End Class
