Partial Public Class cPelravio

    ''' <summary>
    ''' What is being written to or read from the scale; the same list as DallazaScale.DataType.
    ''' </summary>
    Public Enum DataType
        ''' <summary>
        ''' None is what SendFrame sets Writing and Receiving back to once an answer has arrived.
        ''' </summary>
        None
        ArticleBasicWrite
        ''' <summary>
        ''' For this kind only, SendFrame returns 0 and hands back the answer text through Answer
        ''' instead of converting it to a number.
        ''' </summary>
        ArticleBasicRead
        ArticleDelete
        ArticleVAT
        VAT
        DateTime
        HeadingsLegend
        Barcodes
        Logo
        ArticleEAN13
        ScaleVersion
        ArticleDescription5Read
        ArticleDescription10Write
        Article10
        Article5Read
        Label
        TextsFree
        HeadingTexts
        PackingDate
        LotNumber
        RequestScale
        CloseScale
        Tare
    End Enum

    Public Delegate Sub VersionReceivedEventHandler(ByVal Version As String)
    Public Delegate Sub RequestScaleReceivedEventHandler(ByVal Code As String)
    Public Delegate Sub CloseScaleReceivedEventHandler(ByVal Code As String)
    Public Delegate Sub ArticleReceivedEventHandler(ByVal Data As String)
    Public Delegate Sub Article10EventHandler(ByVal Code As String)
    Public Delegate Sub BarcodesEventHandler(ByVal Code As String)
    Public Delegate Sub HeadingsLegendsEventHandler(ByVal Code As String)
    Public Delegate Sub HeadingTextsEventHandler(ByVal Code As String)
    ''' <summary>
    ''' WriteLabel raises this after each accepted field with (70 * (i + 1)) \ field count; for a V
    ''' label's 46 fields the first gives 1 and the last 70.
    ''' </summary>
    Public Delegate Sub LabelStatusEventHandler(ByVal Status As Long)

End Class
