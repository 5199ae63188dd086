''' <summary>
''' The quote and line-break texts DF.ExcelOutputHtmlApp.vb (HTML and Excel export) writes as DQ and CRLF.
''' </summary>
Module mdTextConstants

    Public Const DQ As String = ControlChars.Quote
    Public Const CRLF As String = ControlChars.CrLf

End Module
