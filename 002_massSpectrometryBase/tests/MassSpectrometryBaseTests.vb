Imports System.IO
Imports System.Text
Imports massSpectrometryBase
Imports Xunit

Public Class MassSpectrometryBaseTests
    ''' <summary>
    ''' Y is X / 100, so 500 gives 5 and 510.5 gives 5.105, which matches the expected text.
    ''' </summary>
    Private Shared Function Signals(ByVal ParamArray anXs() As Double) As List(Of signalStructure)
        Dim toReturn As New List(Of signalStructure)
        For Each x As Double In anXs
            Dim signal As signalStructure
            signal.Xsig = x
            signal.Ysig = x / 100
            toReturn.Add(signal)
        Next
        Return toReturn
    End Function

    <Fact>
    Public Sub XpointsAreDumpedInOneLine()
        ' The X values are tab-separated in their shortest form ("500", not "500.00000") with no
        ' trailing tab.
        Assert.Equal("500" & vbTab & "500.5" & vbTab & "501", PILoutUtil.dumpXpointsInOneLine(New ArrayList(Signals(500, 500.5, 501))))
    End Sub

    <Fact>
    Public Sub SpectrumDumpInsertsZerosOnlyInGaps()
        ' The expected layout is the title with peptide and protein, the header line, a blank
        ' line, then the column line.
        Dim header As String = "MS for peptide PEPTIDE in P123" & vbCrLf & "Spectrum header: scan 7" & vbCrLf & vbCrLf & "X" & vbTab & "Y" & vbCrLf
        Dim points As String = "500.00000" & vbTab & "5.00000" & vbCrLf & "500.50000" & vbTab & "5.00500" & vbCrLf & "501.00000" & vbTab & "5.01000" & vbCrLf
        Dim after As String = "510.00000" & vbTab & "5.10000" & vbCrLf & "510.50000" & vbTab & "5.10500" & vbCrLf
        Dim spectrum As List(Of signalStructure) = Signals(500, 500.5, 501, 510, 510.5)
        Assert.Equal(header & points & after, PILoutUtil.dumpXYSpectrumPoints(spectrum, "scan 7", "PEPTIDE", "P123", "MS", False))
        ' Points 0.5 apart get no zeros. The 9-wide gap gets two zeros, one 0.125 after 501 and
        ' one 0.125 before 510. The zeros use the short number format, not five decimals.
        Dim zeros As String = "501.125" & vbTab & "0" & vbCrLf & "509.875" & vbTab & "0" & vbCrLf
        Assert.Equal(header & points & zeros & after, PILoutUtil.dumpXYSpectrumPoints(spectrum, "scan 7", "PEPTIDE", "P123", "MS", True))
    End Sub

    <Fact>
    Public Sub EmbeddedTagsAreExtractedAndWritten()
        ' Reading stops at ".", so " rest, more" adds no tags.
        Dim tags As List(Of taggingStruct) = tagging.extractTags("Protein X MTAGS: u,THO2,. rest, more")
        Assert.Equal(New String() {"u", "THO2"}, tags.Select(Function(t) t.tag2).ToArray())
        Dim scratch As New StringBuilder
        ' outputTags rebuilds the same "MTAGS:" form that was read.
        Assert.Equal("MTAGS: u,THO2,.", tagging.outputTags(tags, scratch))
        Assert.Equal("u", tagging.primaryTag(tags, scratch))
        ' Text with no marker gives Nothing, not an empty list.
        Assert.Null(tagging.extractTags("Protein X"))
    End Sub

    <Fact>
    Public Sub ProteinListFindsRowsAndRoundTripsXml()
        Dim proteins As New ProteinList
        ' FindByUniqID looks rows up by the first argument (11, 12). An unknown ID returns
        ' Nothing.
        proteins.Proteins.AddProteinsRow(11, 1, 1, "Ganglioside synthase", "SwissProt", "P1", "Human", 1.5D, 0.1D, 2D, 0.2D, 80)
        proteins.Proteins.AddProteinsRow(12, 1, 2, "Sialidase", "SwissProt", "P2", "Mouse", 0.5D, 0.1D, 1D, 0.2D, 60)
        Assert.Equal("Sialidase", proteins.Proteins.FindByUniqID(12).ProteinDescriptor)
        Assert.Null(proteins.Proteins.FindByUniqID(13))

        Dim xml As New StringWriter
        proteins.WriteXml(xml)
        Dim back As New ProteinList
        ' The XML round trip keeps every row and the decimal values.
        back.ReadXml(New StringReader(xml.ToString()))
        Assert.Equal(2, back.Proteins.Count)
        Assert.Equal(1.5D, back.Proteins.FindByUniqID(11).Ratio1)
    End Sub
End Class
