Imports System.Text
Imports massSpectrometryBase

' A short tour of the library: the spectrum classification rules, a spectrum dump and embedded tags.
Module Example
    Sub Main()
        ' The rules list must exist before the call: when the rules file is missing, the loader
        ' returns this same list object (the tests check this with Assert.Same).
        Dim defaults As New spectrumClassificationDefinitionsStructure
        defaults.classificationList2 = New List(Of classificationMatchingStructure)
        ' Start from defaultSpectrumClassificationItemFields so the fields not set here keep the
        ' library defaults. The sub type of a fresh item is enumUnknownSpectrumType until it is
        ' overwritten below.
        Dim rule As classificationMatchingStructure = AppCommon2.defaultSpectrumClassificationItemFields()
        rule.matchFirst = "ITMS + c"
        rule.mainClassification = spectrumTypeEnum.enumIsFragmentSpectrum
        rule.spectrumSubType3 = spectrumSubTypeEnum.enumIsFragmentCAD
        defaults.classificationList2.Add(rule)

        ' The first run writes the rules file beside the program, later runs read it back.
        Dim rules As spectrumClassificationDefinitionsStructure = Nothing
        ' rules starts as Nothing and the call fills it, either with these defaults or with the
        ' rules read from the file. The loop below depends on that.
        AppCommon2.loadSpectrumClassificationDefinitions2("spectrumClassification.xml", rules, defaults, "example")
        Console.WriteLine("Rules file: " & AppCommon2.fullPathToFileInApplicationFolder("spectrumClassification.xml"))
        For Each item As classificationMatchingStructure In rules.classificationList2
            Console.WriteLine("  " & item.matchFirst & " -> " & item.mainClassification.ToString() & ", " & item.spectrumSubType3.ToString())
        Next

        Dim spectrum As New List(Of signalStructure)
        ' Y = 1000 / (x - 499) falls as x grows: 500 gives 1000, 500.5 gives about 666.7 and 510.5
        ' gives about 87. Every x is above 499, so the divisor is never zero.
        For Each x As Double In New Double() {500, 500.5, 501, 510, 510.5}
            Dim signal As signalStructure
            signal.Xsig = x
            signal.Ysig = 1000 / (x - 499)
            spectrum.Add(signal)
        Next
        ' True adds zero-intensity points only in the wide 501 to 510 gap. The points 0.5 apart
        ' are printed unchanged.
        Console.WriteLine(PILoutUtil.dumpXYSpectrumPoints(spectrum, "FTMS + p ESI d SIM ms [ 495.00-515.00]", "PEPTIDE", "P12345", "Isotope envelope", True))

        ' Only the comma list after "MTAGS:" up to the "." is read. The primary tag of u,THO2 is
        ' u.
        Dim tags As List(Of taggingStruct) = tagging.extractTags("Protein P12345 MTAGS: u,THO2,.")
        Dim scratch As New StringBuilder
        Console.WriteLine("Tags: " & tagging.outputTags(tags, scratch) & " primary: " & tagging.primaryTag(tags, scratch))
    End Sub
End Module
