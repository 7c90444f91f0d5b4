' The IR code conversions that the command manager applies to every imported code.
Public Class ConverterTests
    ''' <summary>
    ''' The Pronto words 0015, 0040 and 0BB8 are hex: the Global Caché form below shows them in
    ''' decimal as 21, 64 and 3000, and the processor forms keep them as hex without leading zeros.
    ''' </summary>
    Private Const Pronto As String = "0000 006D 0000 0002 0015 0040 0015 0BB8"
    Private ReadOnly Converter As New clsIRDatabase.clsConverter

    <Fact>
    Public Sub ProntoToGlobalCacheAndBack()
        Dim sendir = Converter.ConvertProntoRawToGlobalCache(Pronto, "1:1", 1)
        ' The connector string passed in lands right after "sendir", and the carrier word 006D
        ' comes out as 38000.
        Assert.Equal("sendir,1:1,1,38000,1,1,21,64,21,3000", sendir)
        Assert.Equal(Pronto, Converter.ConvertGlobalCacheToProntoRaw(sendir, 1))
        ' The repeat count is read back from the field that follows the frequency.
        Assert.Equal("3", Converter.GetRepeatFromGlobalCacheCode("sendir,1:1,1,38000,3,1,21,64,21,3000"))
    End Sub

    <Fact>
    Public Sub ProntoToKeeneAndBack()
        ' Keene output ignores the Global Caché connector and has no port.
        Assert.Equal("K 2602 0222 0680 0222 2000", Converter.ConvertProntoRawToKeene(Pronto, 1))
        ' A repeat count above one appends the repeat block.
        Assert.Equal("K 2602 0222 0680 0222 2000 00 130B0 2", Converter.ConvertProntoRawToKeene(Pronto, 3))
        ' Converting back does not give the Pronto constant: the pairs land in the once-only count
        ' and the last gap is 2000.
        Assert.Equal("0000 006D 0002 0000 0015 0040 0015 2000", Converter.ConvertKeeneToProntoRaw("K 2602 0222 0680 0222 2000", 1))
        ' With a repeat block present, the last field is returned as the repeat.
        Assert.Equal("2", Converter.GetRepeatFromKeeneCode("K 2602 0222 0680 0222 2000 00 0BB8 2"))
        ' A code without the standard 2000 padding keeps its pulses and the default gap.
        Assert.Equal("0000 006D 0002 0000 0015 0040 0015 2000", Converter.ConvertKeeneToProntoRaw("K 2602 0222 0680 0222 0BB8", 1))
        Assert.Equal("1", Converter.GetRepeatFromKeeneCode("K 2602 0222 0680 0222 0BB8"))
    End Sub

    <Fact>
    Public Sub ProntoToProcessorForms()
        ' This call takes the port before the repeat: port 3 gives "IR3", and repeat 2 lands after
        ' 9470.
        Assert.Equal("IR3,9470,2,1,15,40,15,BB8", Converter.ConvertProntoRawToJalneRoIRFormat(Pronto, 3, 2))
        Assert.Equal("$IREMIT 3 9470,2,1,15,40,15,BB8", Converter.ConvertProntoRawToJalneRoCentroCIRFormat(Pronto, 3, 2))
    End Sub

    <Fact>
    Public Sub ReturnConvertedIRCodeChoosesTheTarget()
        ' Target index 0 is Global Caché, 1 Keene, 2 Pronto unchanged, 3 processor IR and 4
        ' CentroC; the port (2) only shows in the processor forms, the connector only in sendir.
        Assert.Equal("sendir,1:2,1,38000,1,1,21,64,21,3000", Converter.ReturnConvertedIRCode(Pronto, 1, 0, 2, "1:2"))
        Assert.Equal("K 2602 0222 0680 0222 2000", Converter.ReturnConvertedIRCode(Pronto, 1, 1, 2, "1:2"))
        Assert.Equal(Pronto, Converter.ReturnConvertedIRCode(Pronto, 1, 2, 2, "1:2"))
        Assert.Equal("IR2,9470,1,1,15,40,15,BB8", Converter.ReturnConvertedIRCode(Pronto, 1, 3, 2, "1:2"))
        Assert.Equal("$IREMIT 2 9470,1,1,15,40,15,BB8", Converter.ReturnConvertedIRCode(Pronto, 1, 4, 2, "1:2"))
        ' Any target index past 4 gives this text instead of a code.
        Assert.Equal("INVALID DATABASE CODE", Converter.ReturnConvertedIRCode(Pronto, 1, 5, 2, "1:2"))
    End Sub

    <Fact>
    Public Sub CodesThatAreNotProntoRawConvertToNothing()
        ' Too short, not starting 0000, or not spaced every four digits.
        Assert.Equal("", Converter.ConvertProntoRawToGlobalCache("0000 006D", "1:1", 1))
        ' Each bad code goes through a different converter, and each returns an empty string
        ' rather than throwing.
        Assert.Equal("", Converter.ConvertProntoRawToKeene("0100 006D 0000 0002 0015 0040 0015 0BB8", 1))
        Assert.Equal("", Converter.ConvertProntoRawToJalneRoIRFormat("0000-006D-0000-0002-0015-0040-0015-0BB8", 1, 1))
    End Sub
End Class
