Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports massSpectrometryBase
Imports MolecularSharedStructures
Imports Xunit

Public Class AppCommon2Tests
    ''' <summary>
    ''' This is the namespace that the SOAP writer gives the shared structures. optionsFileLoad
    ''' needs it to find the saved element by name.
    ''' </summary>
    Private Const SoapNamespace As String = "http://schemas.microsoft.com/clr/nsassem/MolecularSharedStructures/App%2C%20Version%3D1.0.0.0%2C%20Culture%3Dneutral%2C%20PublicKeyToken%3Dnull"

    ''' <summary>
    ''' Each test starts with its file absent, so the load calls take their "file missing" path
    ''' first. The returned value is the full path in the application folder.
    ''' </summary>
    Private Shared Function NewFile(ByVal aFileName As String) As String
        Dim fullPath As String = AppCommon2.fullPathToFileInApplicationFolder(aFileName)
        File.Delete(fullPath)
        Return fullPath
    End Function

    <Fact>
    Public Sub ClassificationRulesAreWrittenWhenMissingAndReadBack()
        Dim fullPath As String = NewFile("rules-test.xml")
        Dim defaults As New spectrumClassificationDefinitionsStructure
        defaults.classificationList2 = New List(Of classificationMatchingStructure)
        Dim rule As classificationMatchingStructure = AppCommon2.defaultSpectrumClassificationItemFields()
        Assert.Equal(spectrumSubTypeEnum.enumUnknownSpectrumType, rule.spectrumSubType3)
        rule.matchFirst = "ITMS + c"
        rule.mainClassification = spectrumTypeEnum.enumIsFragmentSpectrum
        rule.spectrumSubType3 = spectrumSubTypeEnum.enumIsFragmentCAD
        rule.matchOrder = 2
        defaults.classificationList2.Add(rule)

        Dim loaded As spectrumClassificationDefinitionsStructure = Nothing
        ' The file is missing, so the defaults are written to it and handed back as the very same
        ' list instance.
        AppCommon2.loadSpectrumClassificationDefinitions2("rules-test.xml", loaded, defaults, "1.0")
        Assert.Same(defaults.classificationList2, loaded.classificationList2)
        Dim text As String = File.ReadAllText(fullPath)
        ' The written file starts with a standalone="no" declaration and contains the explanatory
        ' comment lines checked below.
        Assert.StartsWith("<?xml version=""1.0"" standalone=""no""?>", text)
        Assert.Contains("<!--  Changed: 2006-04-04 PM  enumIsFragmentNormal was replaced by enumIsFragmentCAD.     -->", text)
        Assert.Contains("<!--  Added more comments.    -->", text)

        ' a file of an older version names the type enumIsFragmentCID
        File.WriteAllText(fullPath, text.Replace(">enumIsFragmentCAD<", ">enumIsFragmentCID<"))
        ' An empty default structure shows that the values below come from the file and not from
        ' the defaults. The old name enumIsFragmentCID is read as enumIsFragmentCAD.
        AppCommon2.loadSpectrumClassificationDefinitions2("rules-test.xml", loaded, New spectrumClassificationDefinitionsStructure, "1.0")
        Dim item As classificationMatchingStructure = loaded.classificationList2.Single()
        Assert.Equal("ITMS + c", item.matchFirst)
        ' The test never sets matchSecond or dataSourceName, so these values come from the
        ' library's own item defaults.
        Assert.Equal("xyz2", item.matchSecond)
        Assert.Equal(spectrumTypeEnum.enumIsFragmentSpectrum, item.mainClassification)
        Assert.Equal(spectrumSubTypeEnum.enumIsFragmentCAD, item.spectrumSubType3)
        Assert.Equal(2, item.matchOrder)
        Assert.Equal("unknown data source name", item.dataSourceName)
    End Sub

    <Fact>
    Public Sub DecodeSpectrumTypeReadsOldNames()
        ' Old names map to their current value, current names map to themselves, and unknown names
        ' map to enumUnknownSpectrumType instead of failing.
        Assert.Equal(spectrumSubTypeEnum.enumIsFragmentCAD, AppCommon2.decodeSpectrumType("enumIsFragmentNormal"))
        Assert.Equal(spectrumSubTypeEnum.enumIsZoomMS, AppCommon2.decodeSpectrumType("enumIsZoomMS"))
        Assert.Equal(spectrumSubTypeEnum.enumUnknownSpectrumType, AppCommon2.decodeSpectrumType("enumIsSomethingElse"))
    End Sub

    <Fact>
    Public Sub SoapLoadWritesTheDefaultWhenMissingAndReadsASavedObject()
        Dim fullPath As String = NewFile("quant-test.soap")
        Dim mode As New quantitationModeStructure
        mode.uniqueID = 3
        ' With no file, PIL_LoadObject returns the given default object and also writes it to
        ' disk.
        Assert.Equal(3, CType(AppCommon2.PIL_LoadObject(fullPath, mode, 100), quantitationModeStructure).uniqueID)
        Assert.True(File.Exists(fullPath))

        mode.GUIname = "t-butyl"
        AppCommon2.PIL_PersistObject(fullPath, mode)
        ' Nothing can be passed as the default here only because the file now exists and is read.
        Dim saved As quantitationModeStructure = CType(AppCommon2.PIL_LoadObject(fullPath, Nothing, 100), quantitationModeStructure)
        Assert.Equal("t-butyl", saved.GUIname)
    End Sub

    <Fact>
    Public Sub XmlPersistenceWritesTheObject()
        Dim fullPath As String = NewFile("fullQuant-test.xml")
        Dim mode As quantitationModeStructure
        mode.GUIname = "iTRAQ"
        Dim modification As quantModificationStructure
        modification.uniqueID = 4
        Dim definitions As fullQuantDefinitionsStructure
        definitions.quantSpecList2 = New List(Of quantitationModeStructure) From {mode}
        definitions.quantModList = New ArrayList From {modification}
        ' PIL_SimplePersistObject writes plain XmlSerializer XML. This is why a bare XmlSerializer
        ' can read it back, and why the ArrayList item returns as a quantModificationStructure.
        AppCommon2.PIL_SimplePersistObject(fullPath, definitions, "fullQuantDefinitionsStructure")

        Using reader As New StreamReader(fullPath)
            Dim back As fullQuantDefinitionsStructure = CType(New XmlSerializer(GetType(fullQuantDefinitionsStructure)).Deserialize(reader), fullQuantDefinitionsStructure)
            Assert.Equal("iTRAQ", back.quantSpecList2(0).GUIname)
            Assert.Equal(4, CType(back.quantModList(0), quantModificationStructure).uniqueID)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsFileFieldsAreExtracted()
        Dim fullPath As String = NewFile("options-test.soap")
        Dim mode As quantitationModeStructure
        mode.uniqueID = 7
        mode.GUIname = "iTRAQ"
        AppCommon2.PIL_PersistObject(fullPath, mode)

        Dim document As XmlDocument = Nothing
        Dim namespaces As XmlNamespaceManager = Nothing
        Dim missing As Boolean
        ' The file was just written, so missing is False and the node returned is the
        ' quantitationModeStructure element. document and namespaces are filled for the extract
        ' calls.
        Dim node As XmlNode = AppCommon2.optionsFileLoad(fullPath, "quantitationModeStructure", 100, "", SoapNamespace, document, namespaces, missing)
        Assert.False(missing)
        Dim id As Integer
        Dim name As String = Nothing
        ' The extractors write their result into the ByRef argument instead of returning it.
        AppCommon2.extractIntegerFromXmlNode(node, namespaces, "uniqueID", id)
        AppCommon2.extractStringFromXmlNode_deep(node, namespaces, "GUIname", name)
        Assert.Equal(7, id)
        Assert.Equal("iTRAQ", name)
        Assert.Contains("<uniqueID>7</uniqueID>", AppCommon2.outputXMLnode(node))

        ' a missing file gives the default XML; an absent field keeps its value
        Dim defaultXml As String = "<SOAP-ENV:Envelope xmlns:SOAP-ENV=""http://schemas.xmlsoap.org/soap/envelope/""><SOAP-ENV:Body>" &
            "<a1:options xmlns:a1=""urn:options""><enabled>true</enabled><slope>1.5</slope></a1:options></SOAP-ENV:Body></SOAP-ENV:Envelope>"
        ' The file is absent, so the default XML text is parsed instead and missing is set to
        ' True.
        node = AppCommon2.optionsFileLoad(NewFile("options-missing.soap"), "options", 100, defaultXml, "urn:options", document, namespaces, missing)
        Assert.True(missing)
        Dim enabled As Boolean
        Dim slope As Double
        AppCommon2.extractBooleanFromXmlNode(node, namespaces, "enabled", enabled)
        AppCommon2.extractDoubleFromXmlNode_deep(node, namespaces, "slope", slope)
        ' id still holds 7 from the earlier extraction.
        AppCommon2.extractIntegerFromXmlNode_deep(node, namespaces, "absent", id)
        Assert.True(enabled)
        Assert.Equal(1.5, slope)
        Assert.Equal(7, id)
    End Sub

    <Fact>
    Public Sub CommandParametersAreExtracted()
        ' A quoted value keeps its inner space and loses its quotes. A parameter that is not
        ' present gives an empty string.
        Dim command As String = "-file ""/data/my run.raw"" -mode fast"
        Assert.Equal("/data/my run.raw", AppCommon2.extractCommandParameters("file", command))
        Assert.Equal("fast", AppCommon2.extractCommandParameters("mode", command))
        Assert.Equal("", AppCommon2.extractCommandParameters("out", command))
    End Sub

    <Fact>
    Public Sub DatesAreIsoStrings()
        ' Only the date part is kept, zero-padded, and the 14:07:09 time is dropped.
        Assert.Equal("2026-03-05", AppCommon2.isoTime_DateOnly(New DateTime(2026, 3, 5, 14, 7, 9)))
        ' The full time has whole seconds only, with no fraction and no zone.
        Assert.Matches("^\d{4}-\d\d-\d\dT\d\d:\d\d:\d\d$", AppCommon2.iso8601FullTime())
    End Sub

    <Fact>
    Public Sub PathsAreInTheApplicationFolder()
        ' appPath is the folder of the assembly that holds AppCommon2.
        Dim folder As String = Path.GetDirectoryName(GetType(AppCommon2).Assembly.Location)
        Assert.Equal(folder, AppCommon2.appPath())
        ' The name is joined with a backslash.
        Assert.Equal(folder & "\rules.xml", AppCommon2.fullPathToFileInApplicationFolder("rules.xml"))
        ' A path with forward slashes still counts as full, but a bare name does not.
        Assert.True(AppCommon2.isFullPathFileName(folder & "/rules.xml"))
        Assert.False(AppCommon2.isFullPathFileName("rules.xml"))
    End Sub

    <Fact>
    Public Sub NoOldOptionFileLetsTheProgramStart()
        NewFile("old-settings.xml")
        ' With the old file deleted, oldOptionFiles returns False.
        Assert.False(AppCommon2.oldOptionFiles(New String() {"old-settings.xml"}, New String() {"settings.xml"}, "MassFinder"))
    End Sub

    <Fact>
    Public Sub ShowFileInWindowsExplorerStartsTheFileManager()
        Dim fullPath As String = NewFile("shown.txt")
        File.WriteAllText(fullPath, "shown")
        ' Nothing is asserted, so the test passes as long as the call does not throw for an
        ' existing file.
        AppCommon2.showFileInWindowsExplorer(fullPath, "File does not exist")
    End Sub
End Class
