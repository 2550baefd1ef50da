Option Strict On

Imports System
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Data
Imports System.Collections.Generic
Imports System.Text
Imports System.Xml
Imports massSpectrometryBase

''' <summary>
''' Shared helpers for the program's settings files: SOAP-enveloped XML option files are loaded and
''' queried with XPath, objects are saved and loaded with the SOAP or XML serializers, the spectrum
''' classification rule file is written and read, and XML header comments are word-wrapped; all
''' state lives in locals, parameters and the files.
''' </summary>
Public Class AppCommon2

    ''' <summary>
    ''' Width threshold for SDUPcomment; a wrapped line is emitted once its text from the line start
    ''' grows past this many characters.
    ''' </summary>
    Private Const XMLCOMMENT_WIDTH As Integer = 75


    ''' <summary>
    ''' Only checks that the name has a directory part: "C:\x\y.txt" gives "C:\x" and True, "y.txt"
    ''' gives "" and False, and a relative "sub\y.txt" also gives True.
    ''' </summary>
    Public Shared Function isFullPathFileName(ByVal aFileName As String) As Boolean
        Dim directoryName As String = Path.GetDirectoryName(aFileName)
        Return (directoryName <> "")
    End Function


    Public Shared Function appPath() As String
        Dim toReturn As String
        ' The first module of the executing assembly is the file holding this code, so the result
        ' is the folder of that assembly file, not the current working directory.
        toReturn = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules(False)(0).FullyQualifiedName)
        Return toReturn
    End Function


    ''' <summary>
    ''' Callers pass bare file names and get a path in the assembly's folder;
    ''' loadSpectrumClassificationDefinitions2 and oldOptionFiles locate their files this way.
    ''' </summary>
    Public Shared Function fullPathToFileInApplicationFolder(ByVal aFileName As String) As String
        Dim toReturn As String
        Dim folderPathName As String
        folderPathName = AppCommon2.appPath
        Dim slash As String = "\"
        ' Joined with a literal backslash, so folder "C:\App" and name "opt.xml" give
        ' "C:\App\opt.xml"; a name that is already rooted would be appended as is.
        toReturn = folderPathName & slash & aFileName
        Return toReturn
    End Function


    ''' <summary>
    ''' Builds the path to the structure element inside a SOAP body, e.g. "Foo" gives
    ''' "/SOAP-ENV:Envelope/SOAP-ENV:Body/a1:Foo"; the prefixes only resolve with the namespace
    ''' manager built in optionsFileLoad.
    ''' </summary>
    Public Shared Function construct_xPathSpec(ByVal aStructureName As String) As String
        Return "/SOAP-ENV:Envelope/SOAP-ENV:Body/a1:" & aStructureName
    End Function


    ''' <summary>
    ''' Callers check File.Exists first, because reading FileInfo.Length on a missing file throws.
    ''' </summary>
    Public Shared Sub fileLengthCheck(ByRef anInFileFullPath As String, ByVal aExpectedMinimumFileSize As Integer)
        Dim oneFI As FileInfo
        oneFI = New FileInfo(anInFileFullPath)
        Dim fileLen As Long
        fileLen = oneFI.Length
        ' The test is strictly greater than, so with a minimum of 1200 a file of exactly 1200
        ' bytes still fails the assertion.
        Trace.Assert(fileLen > aExpectedMinimumFileSize, ("PIL ASSERT. fileLen > " & aExpectedMinimumFileSize) + ". File for options, " & Path.GetFileName(anInFileFullPath) & ", seems to be bad (length is " & fileLen & " bytes) - delete it and restart the program.....")
    End Sub


    ''' <summary>
    ''' Reads the options file if it exists, otherwise parses anInDefaultXML and sets
    ''' anOutFileDoesNotExist; then registers the a1, SOAP-ENV and xsi prefixes and returns the node
    ''' selected by the XPath built from aStructureName, handing back the document and namespace
    ''' manager for later field extraction.
    ''' </summary>
    Public Shared Function optionsFileLoad(ByVal aFileName_FullPath As String, ByVal aStructureName As String, ByVal aExpectedMinimumFileSize As Integer, ByRef anInDefaultXML As String, ByRef anInNamespaceSpecificationForStructure As String, ByRef anOutDOMdocument As XmlDocument, ByRef anOutNameSpaceManager As System.Xml.XmlNamespaceManager, ByRef anOutFileDoesNotExist As Boolean) As XmlNode

        ' Starts as an empty document so that a node object exists if the XPath step throws and
        ' the function returns early.
        Dim toReturn As XmlNode = New XmlDocument
        anOutFileDoesNotExist = False

        Dim aFileName As String
        aFileName = aFileName_FullPath
        ' The path must contain a directory part so that the existence and size checks do not
        ' depend on the working directory.
        Trace.Assert(isFullPathFileName(aFileName), "PIL ASSERT. Options file is not a full path name: " & aFileName)

        Dim defaultOptions As New XmlDocument
        ' With no resolver, external entities and DTDs referenced by the file are not fetched
        ' while loading.
        defaultOptions.XmlResolver = Nothing
        Dim xPathSpec As String
        If System.IO.File.Exists(aFileName) Then
            ' Only an existing file is size-checked; the in-memory default XML bypasses this test.
            fileLengthCheck(aFileName, aExpectedMinimumFileSize)
            Dim reader As System.IO.TextReader = Nothing
            Try
                reader = New System.IO.StreamReader(aFileName)
                defaultOptions.Load(reader)
                reader.Close()
            Catch oneException As Exception
                If reader IsNot Nothing Then
                    reader.Close()
                End If
                MsgBox("Exception, " & oneException.Message & "..........", MsgBoxStyle.OkOnly)
            End Try
        Else
            ' The default XML is parsed only when the file is missing; it is not written to disk
            ' here.
            anOutFileDoesNotExist = True
            defaultOptions.LoadXml(anInDefaultXML)
        End If

        ' The manager must share the document's name table so that prefixed XPath queries on this
        ' document resolve.
        anOutNameSpaceManager = New System.Xml.XmlNamespaceManager(defaultOptions.NameTable)
        anOutNameSpaceManager.AddNamespace("a1", anInNamespaceSpecificationForStructure)
        anOutNameSpaceManager.AddNamespace("SOAP-ENV", "http://schemas.xmlsoap.org/soap/envelope/")
        anOutNameSpaceManager.AddNamespace("xsi", "http://www.w3.org/2001/XMLSchema-instance")


        ' "/" is passed through unchanged to select the document root, which is how
        ' loadSpectrumClassificationDefinitions2 reads a file with no SOAP envelope.
        If (aStructureName <> "/") Then
            xPathSpec = construct_xPathSpec(aStructureName)
        Else
            xPathSpec = aStructureName
        End If


        Try
            ' A malformed XPath or unknown prefix throws here; a valid path that matches nothing
            ' returns Nothing and triggers the assertion instead.
            toReturn = defaultOptions.SelectSingleNode(xPathSpec, anOutNameSpaceManager)

            ' Full file path when writing warning to developer...
            Trace.Assert(toReturn IsNot Nothing, "PIL ASSERT. toReturn is Nothing. In optionsFileLoad(). anInNamespaceSpecificationForStructure: " & anInNamespaceSpecificationForStructure & ControlChars.NewLine & "aFileName: " & aFileName & ControlChars.NewLine & "anInDefaultXML: " & anInDefaultXML & ControlChars.NewLine)
        Catch oneException As Exception
            Dim optionsLoadErrorMsg As String
            optionsLoadErrorMsg = "Error when using XPath specification '" & xPathSpec & "': " & oneException.ToString
            MsgBox(optionsLoadErrorMsg, MsgBoxStyle.OkOnly)
            ' Returns before anOutDOMdocument is set, so the caller's document reference is
            ' assigned only on the success path.
            Return toReturn
        End Try
        anOutDOMdocument = defaultOptions
        Return toReturn
    End Function


    ''' <summary>
    ''' Returns the node's children as indented UTF-8 text; WriteContentTo omits the node's own
    ''' start and end tags.
    ''' </summary>
    Public Shared Function outputXMLnode(ByVal anXMLnode As XmlNode) As String
        Dim toReturn As String = ""
        Dim ms As New System.IO.MemoryStream(10000)
        ' 10000 is only the stream's initial capacity; the MemoryStream grows for larger content.
        Dim nodeWriter As New XmlTextWriter(ms, System.Text.Encoding.UTF8)
        nodeWriter.Formatting = Formatting.Indented
        anXMLnode.WriteContentTo(nodeWriter)
        nodeWriter.Flush()
        Dim sr As New System.IO.StreamReader(ms)
        ' The writer leaves the stream positioned at its end, so it is rewound before reading or
        ' ReadToEnd would return nothing.
        sr.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
        toReturn = sr.ReadToEnd
        Return toReturn
    End Function


    ''' <summary>
    ''' aFieldName is an XPath relative to anInStruHandle; when it matches nothing, anOutInteger
    ''' keeps the value the caller put in it, so callers preload defaults.
    ''' </summary>
    Public Shared Sub extractIntegerFromXmlNode(ByRef anInStruHandle As XmlNode, ByRef anInNsManager As System.Xml.XmlNamespaceManager, ByVal aFieldName As String, ByRef anOutInteger As Integer)
        Trace.Assert(anInStruHandle IsNot Nothing, "PIL ASSERT. anInStruHandle is Nothing. In extractIntegerFromXmlNode().")

        Dim fieldNode As XmlNode = anInStruHandle.SelectSingleNode(aFieldName, anInNsManager)
        ' The first branch is empty, so whatever the field name, a missing node leaves the output
        ' unchanged; only a found node is converted.
        If (fieldNode Is Nothing) AndAlso (aFieldName <> "startPosition" AndAlso aFieldName <> "endPosition") Then

        ElseIf (fieldNode IsNot Nothing) Then
            Dim textStr As String = fieldNode.InnerText
            ' CInt throws on non-numeric text such as "abc" and rounds fractional text, e.g. "2.5"
            ' gives 2.
            anOutInteger = CInt(textStr)
        End If
    End Sub


    Public Shared Sub extractIntegerFromXmlNode_deep(ByRef anInStruHandle As XmlNode, ByRef anInNsManager As System.Xml.XmlNamespaceManager, ByVal aFieldName As String, ByRef anOutInteger As Integer)
        ' A leading "//" makes the XPath absolute, so the first matching element anywhere in the
        ' document is used, not only one below anInStruHandle.
        extractIntegerFromXmlNode(anInStruHandle, anInNsManager, "//" & aFieldName, anOutInteger)
    End Sub


    ''' <summary>
    ''' Same contract as extractIntegerFromXmlNode: a missing field leaves anOutBoolean as the
    ''' caller set it.
    ''' </summary>
    Public Shared Sub extractBooleanFromXmlNode(ByRef anInStruHandle As XmlNode, ByRef anInNsManager As System.Xml.XmlNamespaceManager, ByVal aFieldName As String, ByRef anOutBoolean As Boolean)
        Trace.Assert(anInStruHandle IsNot Nothing, "PIL ASSERT. anInStruHandle is Nothing. In extractBooleanFromXmlNode().")

        Dim fieldNode As XmlNode = anInStruHandle.SelectSingleNode(aFieldName, anInNsManager)
        If (fieldNode Is Nothing) Then

        Else
            Dim textStr As String = fieldNode.InnerText
            ' CBool accepts "True"/"False" in any case and numeric text, where "0" gives False and
            ' any other number True; other text throws.
            anOutBoolean = CBool(textStr)
        End If
    End Sub


    Public Shared Sub extractBooleanFromXmlNode_deep(ByRef anInStruHandle As XmlNode, ByRef anInNsManager As System.Xml.XmlNamespaceManager, ByVal aFieldName As String, ByRef anOutBoolean As Boolean)
        extractBooleanFromXmlNode(anInStruHandle, anInNsManager, "//" & aFieldName, anOutBoolean)
    End Sub

    ''' <summary>
    ''' A missing field leaves anOutString untouched, which is how defaults from
    ''' defaultSpectrumClassificationItemFields survive absent elements.
    ''' </summary>
    Public Shared Sub extractStringFromXmlNode(ByRef anInStruHandle As XmlNode, ByRef anInNsManager As System.Xml.XmlNamespaceManager, ByVal aFieldName As String, ByRef anOutString As String)
        Trace.Assert(anInStruHandle IsNot Nothing, "PIL ASSERT. anInStruHandle is Nothing. In extractStringFromXmlNode().")

        Dim fieldNode As XmlNode = anInStruHandle.SelectSingleNode(aFieldName, anInNsManager)

        If (fieldNode Is Nothing) Then

        ElseIf (fieldNode IsNot Nothing) Then
            Dim textStr As String = fieldNode.InnerText
            anOutString = textStr
        End If
    End Sub


    Public Shared Sub extractStringFromXmlNode_deep(ByRef anInStruHandle As XmlNode, ByRef anInNsManager As System.Xml.XmlNamespaceManager, ByVal aFieldName As String, ByRef anOutString As String)
        extractStringFromXmlNode(anInStruHandle, anInNsManager, "//" & aFieldName, anOutString)
    End Sub


    ''' <summary>
    ''' The "slope" test only affects which empty branch runs; in every case a missing node leaves
    ''' anOutDouble unchanged.
    ''' </summary>
    Public Shared Sub extractDoubleFromXmlNode(ByRef anInStruHandle As XmlNode, ByRef anInNsManager As System.Xml.XmlNamespaceManager, ByVal aFieldName As String, ByRef anOutDouble As Double)
        Trace.Assert(anInStruHandle IsNot Nothing, "PIL ASSERT. anInStruHandle is Nothing. In extractDoubleFromXmlNode().")

        Dim fieldNode As XmlNode = anInStruHandle.SelectSingleNode(aFieldName, anInNsManager)

        If (fieldNode Is Nothing) AndAlso (aFieldName <> "slope") Then

        ElseIf (fieldNode IsNot Nothing) Then
            Dim textStr As String = fieldNode.InnerText
            ' CDbl parses using the current culture settings, so the decimal separator expected in
            ' the file follows the machine's culture.
            anOutDouble = CDbl(textStr)
        End If
    End Sub


    ''' <summary>
    ''' Searches the whole document for the first element with this name, as the other _deep
    ''' variants do.
    ''' </summary>
    Public Shared Sub extractDoubleFromXmlNode_deep(ByRef anInStruHandle As XmlNode, ByRef anInNsManager As System.Xml.XmlNamespaceManager, ByVal aFieldName As String, ByRef anOutDouble As Double)
        extractDoubleFromXmlNode(anInStruHandle, anInNsManager, "//" & aFieldName, anOutDouble)
    End Sub


    ''' <summary>
    ''' Writes anObject with the SOAP formatter, overwriting any existing file; PIL_LoadObject reads
    ''' files in this format back.
    ''' </summary>
    Public Shared Sub PIL_PersistObject(ByVal aFullPathFileName As String, ByVal anObject As Object)
        ' The stream is opened before the Try, so failure to create the file propagates to the
        ' caller instead of being shown in the message box.
        Dim theFS As New FileStream(aFullPathFileName, FileMode.Create)
        Dim theSC As New StreamingContext(StreamingContextStates.File)
        ' Nothing as the surrogate selector plus a File streaming context tells serialization
        ' callbacks the target is a file.
        Dim theFormatter As System.Runtime.Serialization.IFormatter = New SoapFormatter(Nothing, theSC)
        Try
            theFormatter.Serialize(theFS, anObject)
            theFS.Close()
        Catch oneException As Exception
            ' The stream is closed before the message box so the file handle is not held while the
            ' user reads the error.
            theFS.Close()

            Dim optionsSaveErrorMsg As String
            Dim errorInfoStr As String
            errorInfoStr = "Error: " & oneException.ToString & ControlChars.NewLine
            Dim messageInfoStr As String
            messageInfoStr = "Message: " & oneException.Message & ControlChars.NewLine
            Dim extraInfoStr As String = ""
            If oneException.InnerException IsNot Nothing Then
                extraInfoStr = "Extra info: " & oneException.InnerException.Message & ControlChars.NewLine
            End If
            optionsSaveErrorMsg = errorInfoStr & messageInfoStr & extraInfoStr

            MsgBox(optionsSaveErrorMsg, MsgBoxStyle.OkOnly)
            ' Serialization errors are reported only to the user; the caller gets no exception or
            ' return value indicating failure.
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Saves anObject as indented UTF-8 XML through XmlSerializer, using the object's runtime type
    ''' for the mapping.
    ''' </summary>
    Public Shared Sub PIL_SimplePersistObject(ByVal aFullPathFileName As String, ByVal anObject As Object, ByVal aTypeName As String)
        Dim theFS As New FileStream(aFullPathFileName, FileMode.Create)
        ' XmlSerializer needs a public type with a parameterless constructor; building the
        ' serializer for an unsupported type throws before the Try.
        Dim serializer As New System.Xml.Serialization.XmlSerializer(anObject.GetType)
        Dim textWriter As New XmlTextWriter(theFS, System.Text.Encoding.UTF8)
        textWriter.Formatting = Formatting.Indented

        Try
            serializer.Serialize(textWriter, anObject)
            theFS.Close()
        Catch oneException As Exception
            theFS.Close()

            Dim optionsSaveErrorMsg As String
            Dim errorInfoStr As String
            errorInfoStr = "Error: " & oneException.ToString & ControlChars.NewLine
            Dim messageInfoStr As String
            messageInfoStr = "Message: " & oneException.Message & ControlChars.NewLine
            Dim extraInfoStr As String = ""
            If oneException.InnerException IsNot Nothing Then
                extraInfoStr = "Extra info: " & oneException.InnerException.Message & ControlChars.NewLine
            End If
            optionsSaveErrorMsg = errorInfoStr & messageInfoStr & extraInfoStr

            MsgBox(optionsSaveErrorMsg, MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Returns the object stored in the file, or, when no file exists, writes aDefault to it and
    ''' returns aDefault, so the first run creates the settings file.
    ''' </summary>
    Public Shared Function PIL_LoadObject(ByVal aFullPathFileName As String, ByRef aDefault As Object, ByVal aExpectedMinimumFileSize As Integer) As Object
        Trace.Assert(aFullPathFileName.Length > 0, "PIL ASSERT. aFileName.Length > 0.")

        Dim toReturn As Object
        ' aDefault is the result unless deserialization succeeds; it is ByRef but never reassigned
        ' here.
        toReturn = aDefault

        Dim aFileName As String = aFullPathFileName
        If System.IO.File.Exists(aFileName) Then
            fileLengthCheck(aFileName, aExpectedMinimumFileSize)
            ' Opened for reading only after the size check has passed.
            Dim theFS As New FileStream(aFileName, FileMode.Open)

            Dim theSC As New StreamingContext(StreamingContextStates.File)
            Dim theFormatter As System.Runtime.Serialization.IFormatter = New SoapFormatter(Nothing, theSC)

            Try
                ' Unlike the save methods there is no Catch, so a corrupt or incompatible file
                ' throws to the caller after the Finally closes the stream.
                toReturn = theFormatter.Deserialize(theFS)
            Finally
                theFS.Close()
            End Try
        Else
            ' Persisting the default means the next call finds the file and deserializes it
            ' instead.
            PIL_PersistObject(aFileName, aDefault)
        End If
        Return toReturn
    End Function


    Public Shared Sub loadClassifierData()
        ' The condition is always false, so each call raises the assertion with the given message.
        Trace.Assert(1 = 0, "Stop!", "PIL ASSERT. Internal/development assert for stopping execution......")
    End Sub


    ''' <summary>
    ''' Builds one message box text from the caller's lead text, the full exception text, its
    ''' message and, when present, the inner exception's message.
    ''' </summary>
    Public Shared Sub displayStandardExceptionInfo(ByRef anExceptionObject As Exception, ByRef aStartText As String)
        Dim errorInfoStr As String
        errorInfoStr = "Error: " & anExceptionObject.ToString & ControlChars.NewLine
        Dim messageInfoStr As String
        messageInfoStr = ControlChars.NewLine & "Message: " & anExceptionObject.Message & ControlChars.NewLine
        Dim extraInfoStr As String = ""
        If anExceptionObject.InnerException IsNot Nothing Then
            extraInfoStr = "Extra info: " & anExceptionObject.InnerException.Message & ControlChars.NewLine
        End If
        Dim msgStr As String
        ' aStartText comes first so the user sees the context before the stack trace from
        ' ToString.
        msgStr = aStartText & ControlChars.NewLine & errorInfoStr & messageInfoStr & extraInfoStr
        MsgBox(msgStr, MsgBoxStyle.OkOnly)
    End Sub


    ''' <summary>
    ''' Writes the classification rules as a plain XML file with explanatory comment header;
    ''' loadSpectrumClassificationDefinitions2 reads it back element by element, so element names
    ''' here must match the names it queries.
    ''' </summary>
    Private Shared Sub new_SpectrumClassification_serialise(ByRef anIn_fileNameFullPathSpecClassification As String, ByVal anInClassifications As spectrumClassificationDefinitionsStructure, ByRef anInAppVersionString As String)

        ' One scratch builder is reused by every SDUPcomment call, which clears it before use.
        Dim ssb As New StringBuilder(100)
        Dim xmlOut As XmlTextWriter
        ' Doctype arguments are Nothing, so no doctype is written and the header text is the
        ' generic variant.
        xmlOut = newStandardXMLout(anIn_fileNameFullPathSpecClassification, Nothing, Nothing, anInAppVersionString)

        SDUP_emptyCommentLine(xmlOut)
        SDUPcomment(xmlOut, "Purpose: defines how spectra are classified, based on the spectrum", ssb)
        SDUPcomment(xmlOut, "  header - e.g. FTMS + p ESI d SIM ms [ 515.00-525.00]", ssb)
        SDUP_emptyCommentLine(xmlOut)
        SDUPcomment(xmlOut, "How does it work?: Each rule, classificationItem, is applied one by one,", ssb)
        SDUPcomment(xmlOut, "  in the order they appear in this file. The first rule that matches", ssb)
        SDUPcomment(xmlOut, "  determines the classification (MS or fragment, Full or SIM,", ssb)
        SDUPcomment(xmlOut, "  MS2 or MS3, etc.). If the field matchSecond is empty they it is", ssb)
        SDUPcomment(xmlOut, "  not used, only field matchFirst.", ssb)
        SDUP_emptyCommentLine(xmlOut)
        SDUP_emptyCommentLine(xmlOut)
        SDUPcomment(xmlOut, "Changed: 2006-02-15 PM  Initial version...", ssb)
        SDUPcomment(xmlOut, "Changed: 2006-04-04 PM  enumIsFragmentNormal was replaced by enumIsFragmentCAD. Added more comments.", ssb)
        SDUPcomment(xmlOut, "Changed: 2006-04-19 PM  enumIsFragmentCAD was replaced by enumIsFragmentCID.", ssb)
        SDUPcomment(xmlOut, "Changed: 2007-05-03 PM  New standard comment header.", ssb)
        SDUPcomment(xmlOut, "Changed: 2007-xx-xx PM", ssb)
        SDUP_emptyCommentLine(xmlOut)
        SDUP_emptyCommentLine(xmlOut)
        SDUP_emptyCommentLine(xmlOut)
        SDUPcomment(xmlOut, "****************************************************************", ssb)
        SDUPcomment(xmlOut, "List of spectrum header classification rules", ssb)
        SDUP_emptyCommentLine(xmlOut)
        ' The root element is written with no SOAP envelope, which is why the loader selects "/"
        ' and then "//classificationItem".
        xmlOut.WriteStartElement("spectrumClassificationDefinitionsStructure")

        If (True) Then
            xmlOut.WriteStartElement("classificationList")

            ' Items are written in list order; the loader keeps file order when rebuilding the
            ' list.
            For Each oneItem As classificationMatchingStructure In anInClassifications.classificationList2
                SDUP_emptyCommentLine(xmlOut)
                xmlOut.WriteStartElement("classificationItem")
                xmlOut.WriteElementString("matchFirst", Nothing, oneItem.matchFirst.ToString)
                xmlOut.WriteElementString("matchSecond", Nothing, oneItem.matchSecond.ToString)
                xmlOut.WriteElementString("mainClassification", Nothing, oneItem.mainClassification.ToString)
                ' The field is written as MSsubType, and the enum name from ToString, e.g.
                ' "enumIsFragmentCAD", is what decodeSpectrumType maps back.
                xmlOut.WriteElementString("MSsubType", Nothing, oneItem.spectrumSubType3.ToString)
                xmlOut.WriteElementString("matchOrder", Nothing, oneItem.matchOrder.ToString)
                xmlOut.WriteElementString("MSsubTypeAndFragmentationMechanismName", Nothing, oneItem.spectrumSubTypeAndFragmentationMechanismName.ToString)
                xmlOut.WriteElementString("dataSourceName", Nothing, oneItem.dataSourceName.ToString)
                xmlOut.WriteEndElement()
                SDUP_emptyCommentLine(xmlOut)
            Next
            xmlOut.WriteEndElement()
        End If
        xmlOut.WriteEndElement()

        SDUP_emptyCommentLine(xmlOut)
        SDUP_emptyCommentLine(xmlOut)

        xmlOut.Flush()
        xmlOut.Close()
    End Sub


    ''' <summary>
    ''' Supplies values for every field of an item before the loader overwrites those present in the
    ''' file, so an element absent from a classificationItem keeps these values.
    ''' </summary>
    Public Shared Function defaultSpectrumClassificationItemFields() As classificationMatchingStructure
        Dim toReturn As classificationMatchingStructure
        toReturn.mainClassification = spectrumTypeEnum.enumEmpty
        ' Placeholder texts "xyz" and "xyz2" remain in an item whose matchFirst or matchSecond
        ' element is missing.
        toReturn.matchFirst = "xyz"
        toReturn.matchFirst_Source = ""
        ' -1 marks an item whose file entry had no matchOrder element.
        toReturn.matchOrder = -1
        toReturn.matchSecond = "xyz2"
        toReturn.matchSecond_Source = ""
        toReturn.spectrumSubType3 = spectrumSubTypeEnum.enumUnknownSpectrumType
        toReturn.dataSource = sourceTypeEnum.enumEmpty
        toReturn.defaultSource = sourceTypeEnum.enumEmpty
        toReturn.spectrumSubTypeAndFragmentationMechanismName = "unknown MSMS type and mechanism"
        toReturn.dataSourceName = "unknown data source name"
        Return toReturn
    End Function


    ''' <summary>
    ''' Maps the enum names stored in the file to spectrumSubTypeEnum; any unlisted text, including
    ''' Nothing, which compares equal to "", yields enumUnknownSpectrumType.
    ''' </summary>
    Public Shared Function decodeSpectrumType(ByRef anInEnumStr As String) As spectrumSubTypeEnum
        Dim toReturn As spectrumSubTypeEnum = spectrumSubTypeEnum.enumUnknownSpectrumType

        Select Case anInEnumStr
            Case "enumIsNormalMS"
                toReturn = spectrumSubTypeEnum.enumIsNormalMS
            Case "enumIsZoomMS"
                toReturn = spectrumSubTypeEnum.enumIsZoomMS
            ' Older files with this name load as enumIsFragmentCAD, the same value the current
            ' name gives.
            Case "enumIsFragmentNormal"
                ' Introduced to maintain backward compatibility.
                toReturn = spectrumSubTypeEnum.enumIsFragmentCAD
            Case "enumIsFragmentMS3"
                toReturn = spectrumSubTypeEnum.enumIsFragmentMS3
            Case "enumIsFragmentCAD"
                toReturn = spectrumSubTypeEnum.enumIsFragmentCAD
            ' Both the CID and CAD names decode to enumIsFragmentCAD, so rewriting a loaded file
            ' stores "enumIsFragmentCAD".
            Case "enumIsFragmentCID"
                toReturn = spectrumSubTypeEnum.enumIsFragmentCAD
            Case "enumIsFragmentMPD"
                toReturn = spectrumSubTypeEnum.enumIsFragmentMPD
            Case "enumIsFragmentECD"
                toReturn = spectrumSubTypeEnum.enumIsFragmentECD
            Case Else
                ' Remains unknown.
        End Select
        Return toReturn
    End Function


    ''' <summary>
    ''' Fills anInOutspectrumClassificationDefinitions from the rule file in the application folder;
    ''' when the file is missing it writes the defaults there and returns them, and on a read error
    ''' it reports and leaves the caller's value unchanged.
    ''' </summary>
    Public Shared Sub loadSpectrumClassificationDefinitions2(ByVal aFileName As String, ByRef anInOutspectrumClassificationDefinitions As spectrumClassificationDefinitionsStructure, ByVal anInDefaultClassifications As spectrumClassificationDefinitionsStructure, ByRef anInAppVersionString As String)
        ' The defaults are the starting point; only classificationList2 is replaced after a
        ' successful read.
        Dim toReturn As spectrumClassificationDefinitionsStructure = anInDefaultClassifications
        Dim optionsFileName As String = fullPathToFileInApplicationFolder(aFileName)
        ' Existence is decided once here; optionsFileLoad is called only on the branch where the
        ' file exists, so its empty default XML is not parsed.
        Dim optionsFileNotExist As Boolean = (Not System.IO.File.Exists(optionsFileName))

        If (optionsFileNotExist) Then
            ' The returned value is still the defaults, so the first run uses them and later runs
            ' read the file just written.
            new_SpectrumClassification_serialise(optionsFileName, toReturn, anInAppVersionString)
        Else
            Dim optionsDocument As XmlDocument
            Dim namespaceManager As System.Xml.XmlNamespaceManager

            Dim itemNode As XmlNode
            Dim nodeList As XmlNodeList
            Dim aStruNode As XmlNode


            optionsDocument = Nothing
            namespaceManager = Nothing
            Dim defaultXml As String = ""
            Dim defaultXmlNamespaceSpecification As String = ""
            Try
                ' "/" selects the document root and 1200 bytes is the minimum size accepted by the
                ' length assertion.
                aStruNode = optionsFileLoad(optionsFileName, "/", 1200, defaultXml, defaultXmlNamespaceSpecification, optionsDocument, namespaceManager, optionsFileNotExist)
                ' "//" finds every classificationItem in document order regardless of nesting
                ' depth.
                nodeList = aStruNode.SelectNodes("//classificationItem", namespaceManager)

                Dim classificationItemList As New List(Of classificationMatchingStructure)
                For Each itemNode In nodeList
                    Dim classificationItem As classificationMatchingStructure
                    ' Fresh defaults per item keep a missing element from inheriting the previous
                    ' item's value.
                    classificationItem = defaultSpectrumClassificationItemFields()

                    AppCommon2.extractStringFromXmlNode(itemNode, namespaceManager, "matchFirst", classificationItem.matchFirst)
                    AppCommon2.extractStringFromXmlNode(itemNode, namespaceManager, "matchSecond", classificationItem.matchSecond)
                    If (True) Then
                        Dim mainClassification As String = Nothing
                        AppCommon2.extractStringFromXmlNode(itemNode, namespaceManager, "mainClassification", mainClassification)
                        classificationItem.mainClassification = spectrumTypeEnum.enumEmpty
                        ' Only the two known names set a classification; unknown or missing text
                        ' leaves enumEmpty.
                        Select Case mainClassification
                            Case "enumIsMSspectrum"
                                classificationItem.mainClassification = spectrumTypeEnum.enumIsMSspectrum
                            Case "enumIsFragmentSpectrum"
                                classificationItem.mainClassification = spectrumTypeEnum.enumIsFragmentSpectrum
                            Case Else
                                ' Will remain empty.
                        End Select
                    End If
                    If (True) Then
                        Dim spectrumType As String = Nothing
                        AppCommon2.extractStringFromXmlNode(itemNode, namespaceManager, "MSsubType", spectrumType)
                        ' The string stays Nothing when MSsubType is absent, which decodes to the
                        ' unknown subtype.
                        classificationItem.spectrumSubType3 = decodeSpectrumType(spectrumType)
                    End If
                    ' Non-numeric matchOrder text throws, which the Catch below turns into a
                    ' failed read of the whole file.
                    AppCommon2.extractIntegerFromXmlNode(itemNode, namespaceManager, "matchOrder", classificationItem.matchOrder)
                    AppCommon2.extractStringFromXmlNode(itemNode, namespaceManager, "MSsubTypeAndFragmentationMechanismName", classificationItem.spectrumSubTypeAndFragmentationMechanismName)
                    AppCommon2.extractStringFromXmlNode(itemNode, namespaceManager, "dataSourceName", classificationItem.dataSourceName)

                    classificationItemList.Add(classificationItem)
                Next
                ' The list is assigned only after every item parsed, so a failure midway leaves no
                ' partial list in the result.
                toReturn.classificationList2 = classificationItemList
            Catch oneException As Exception
                Dim displayStartText As String
                displayStartText = "Reading of spectrum classification file, " & optionsFileName & ",  failed. " & ControlChars.NewLine & ControlChars.NewLine
                displayStandardExceptionInfo(oneException, displayStartText)
                ' Exit Sub skips the final assignment, so the caller keeps its previous
                ' definitions.
                Exit Sub
            End Try
        End If
        anInOutspectrumClassificationDefinitions = toReturn
    End Sub


    ''' <summary>
    ''' Shows one message per old settings file found in the application folder and returns True if
    ''' any exists; new names are paired with old names by index, so the new array must be at least
    ''' as long.
    ''' </summary>
    Public Shared Function oldOptionFiles(ByRef anInOldFilesNames As String(), ByRef anInNewFilesNames As String(), ByRef anInAppName As String) As Boolean
        Dim toReturn As Boolean = False
        Dim oldFileNameIndex As Integer

        Dim numOldFiles As Integer
        numOldFiles = anInOldFilesNames.Length
        For oldFileNameIndex = 0 To numOldFiles - 1
            Dim oldFileName As String
            oldFileName = anInOldFilesNames(oldFileNameIndex)
            If File.Exists(fullPathToFileInApplicationFolder(oldFileName)) Then
                Dim newFileNameLocal As String
                ' The replacement name shares the old file's index.
                newFileNameLocal = anInNewFilesNames(oldFileNameIndex)
                Dim msg1Str As String
                msg1Str = "Could not start " & anInAppName & ". " & anInAppName & " will not start if the old settings file, " & oldFileName & ", is present. Please rename or delete this file. You may want to transfer some settings to the new file, " & newFileNameLocal & "."
                MsgBox(msg1Str, MsgBoxStyle.OkOnly)
                ' The loop continues after a hit so every old file present is reported, not only
                ' the first.
                toReturn = True
            End If
        Next
        Return toReturn
    End Function


    ''' <summary>
    ''' Returns the value that follows "-" plus anInOption in a command line, with surrounding
    ''' quotes, spaces and tabs removed, or "" when the option is absent.
    ''' </summary>
    Public Shared Function extractCommandParameters(ByRef anInOption As String, ByRef anInCommandStr As String) As String
        Dim toReturn As String = ""
        Dim positionOfOption, positionStartDelimiter, p1, p2, p3 As Integer
        ' IndexOf is case-sensitive and takes the first occurrence of the text.
        positionOfOption = anInCommandStr.IndexOf("-" & anInOption)
        If positionOfOption >= 0 Then
            ' Skips the dash and option name; e.g. "-in" at index 5 puts the value search at index
            ' 8.
            positionStartDelimiter = positionOfOption + (anInOption.Length) + 1
            p2 = anInCommandStr.Length
            p1 = positionStartDelimiter

            Dim options As Boolean = False
            ' The value ends at the first "-" that directly follows a space or tab; a hyphen
            ' inside a word such as "a-b" does not end it.
            Do While (p1 < p2) AndAlso Not ((anInCommandStr(p1) = "-") AndAlso options)
                ' Records whether the character just passed is whitespace, so the next character's
                ' "-" is tested as an option start.
                options = (anInCommandStr(p1) = " ") Or (anInCommandStr(p1) = ControlChars.Tab)
                p1 += 1
            Loop

            ' Backs up from the stopping position, which is either the next option's dash or one
            ' past the end of the string.
            p1 -= 1
            ' Trims leading quotes and whitespace from the value start.
            Do While (positionStartDelimiter < p2) AndAlso ((anInCommandStr(positionStartDelimiter) = """") Or (anInCommandStr(positionStartDelimiter) = " ") Or (anInCommandStr(positionStartDelimiter) = ControlChars.Tab))
                positionStartDelimiter += 1
            Loop
            ' Trims trailing quotes and whitespace; for 'prog -in "C:\a b.txt" -out x' the scan
            ' stops at the dash of -out (index 22), start trims to 10, end trims to 19, giving 10
            ' characters: C:\a b.txt.
            Do While (anInCommandStr(p1) = """") Or (anInCommandStr(p1) = " ") Or (anInCommandStr(p1) = ControlChars.Tab)
                p1 -= 1
            Loop
            ' Length of the trimmed span, with both ends inclusive.
            p3 = p1 - positionStartDelimiter + 1
            toReturn = anInCommandStr.Substring(positionStartDelimiter, p3)
        End If

        Return toReturn
    End Function


    ''' <summary>
    ''' Month and day are zero-padded to two digits, so month 3 becomes "03"; the year is appended
    ''' without padding.
    ''' </summary>
    Public Shared Function isoTime_DateOnly(ByVal aSomeDate As DateTime) As String
        Dim ssb As New StringBuilder(30)

        ssb.Append(aSomeDate.Year)
        ssb.Append("-")
        ssb.Append(aSomeDate.Month.ToString("00"))
        ssb.Append("-")
        ssb.Append(aSomeDate.Day.ToString("00"))
        Return ssb.ToString
    End Function


    ''' <summary>
    ''' Local time as date "T" hours:minutes:seconds, 24-hour clock, no fractional seconds and no
    ''' time zone offset.
    ''' </summary>
    Public Shared Function iso8601FullTime() As String
        Dim ssb As New StringBuilder(30)
        ' Now is read once so the date and time parts come from the same instant even across
        ' midnight.
        Dim dNowObject As Date = Date.Now

        ssb.Append(isoTime_DateOnly(dNowObject))
        ssb.Append("T")
        ssb.Append(dNowObject.Hour.ToString("00"))
        ssb.Append(":")
        ssb.Append(dNowObject.Minute.ToString("00"))
        ssb.Append(":")
        ssb.Append(dNowObject.Second.ToString("00"))

        Return ssb.ToString
    End Function


    ''' <summary>
    ''' Creates or overwrites the file and returns an indented XmlTextWriter with the standard
    ''' comment header already written; the caller writes the root element and must close the
    ''' writer, which also closes the FileStream.
    ''' </summary>
    Public Shared Function newStandardXMLout(ByRef anInOutputFileNameFullPath As String, ByRef anInDoctype1 As String, ByRef anInDoctype2 As String, ByRef anInAppVersionString As String) As XmlTextWriter
        Dim ssb As New StringBuilder(100)

        ' FileMode.Create truncates any existing file at this path.
        Dim fsOut As New FileStream(anInOutputFileNameFullPath, FileMode.Create)
        Dim xmlOut As XmlTextWriter

        ' Nothing as the encoding makes the writer emit UTF-8 without an encoding attribute in the
        ' declaration.
        xmlOut = New XmlTextWriter(fsOut, Nothing)
        xmlOut.Formatting = Formatting.Indented
        xmlOut.Indentation = 1
        xmlOut.IndentChar = Chr(9)
        ' Passing False writes standalone="no" in the XML declaration.
        xmlOut.WriteStartDocument(False)

        Dim iso8601FT As String = iso8601FullTime()
        Dim iso8601DateOnly As String = isoTime_DateOnly(Date.Now)

        SDUP_emptyCommentLine(xmlOut)
        Dim introText As String = ""
        ' A non-Nothing first doctype argument switches the header wording and enables the doctype
        ' block below.
        If (anInDoctype1 IsNot Nothing) Then
            introText = "DocBook "
        End If
        SDUPcomment(xmlOut, "This " & introText & "file, " & anInOutputFileNameFullPath & ",", ssb)
        SDUPcomment(xmlOut, "was created on or updated on " & iso8601FT, ssb)
        SDUPcomment(xmlOut, "by MSQuant " & anInAppVersionString & ".", ssb)
        SDUP_emptyCommentLine(xmlOut)
        SDUPcomment(xmlOut, "If you edit this file it is a good idea to add some information here", ssb)
        SDUPcomment(xmlOut, "in the beginning: date for the change and your initials or name. E.g.:", ssb)
        SDUP_emptyCommentLine(xmlOut)
        SDUPcomment(xmlOut, "Changed " & iso8601DateOnly & " MS  Added more header comments.", ssb)
        SDUP_emptyCommentLine(xmlOut)
        SDUP_emptyCommentLine(xmlOut)

        ' The doctype must precede the root element, so it is written here before the caller
        ' starts any element.
        If (anInDoctype1 IsNot Nothing) Then
            SDUPcomment(xmlOut, "This DocBook file can be converted to PDF or HTML by e.g.", ssb)
            SDUPcomment(xmlOut, "XMLmind FO Converter, http://www.xmlmind.com/foconverter.", ssb)
            SDUP_emptyCommentLine(xmlOut)
            SDUP_emptyCommentLine(xmlOut)
            ' anInDoctype1 is the root element name and anInDoctype2 the system identifier; no
            ' public identifier or internal subset is written.
            xmlOut.WriteDocType(anInDoctype1, Nothing, anInDoctype2, Nothing)
        End If
        SDUP_emptyCommentLine(xmlOut)
        SDUP_emptyCommentLine(xmlOut)

        ' The writer is left open for the caller to add content.
        Return xmlOut
    End Function


    ''' <summary>
    ''' Splits anInSomeComment at spaces into several XML comments so no line grows far past
    ''' XMLCOMMENT_WIDTH; each comment is the text padded with two leading and four trailing spaces.
    ''' </summary>
    Public Shared Sub SDUPcomment(ByRef anInOutSomeTextWriter As XmlTextWriter, ByRef anInSomeComment As String, ByRef anInOutScratch As StringBuilder)
        Dim algorithm2Enabled As Boolean = True
        If (algorithm2Enabled) Then
            Dim ssb As Text.StringBuilder
            ' The scratch builder belongs to the caller and is cleared here, so any previous
            ' content is discarded.
            ssb = anInOutScratch
            Trace.Assert(ssb IsNot Nothing, "PIL ASSERT. ssb is Nothing...")
            If (ssb.Length > 0) Then
                ssb.Length = 0
            End If

            Dim maxCommentWidth As Integer
            maxCommentWidth = XMLCOMMENT_WIDTH

            Dim p1, p2, p3 As Integer ' New algorithm for writing SDUP comments.
            Dim spacePos As Integer
            Dim lineLengthNow, lineLengthOK As Integer
            Dim lineBreakNeeded As Boolean
            Dim finished As Boolean
            spacePos = 0
            p1 = 0
            p2 = 0
            p3 = 0
            finished = False
            ' p2 is the start of the current output line, p1 the start of the next word to
            ' measure, and p3 the end of that word including its trailing space.
            While Not finished
                lineBreakNeeded = False
                ' IndexOf from p1 finds the space ending the current word; none means the last
                ' word has been reached.
                spacePos = anInSomeComment.IndexOf(" ", p1)
                If (spacePos >= 0) Then
                    ' Moving past the space keeps it with the word, so each emitted line ends with
                    ' the separator space.
                    spacePos += 1
                    p3 = spacePos
                Else
                    ' The remainder is always emitted as a final line, even when it is short or
                    ' the text is empty.
                    p3 = anInSomeComment.Length
                    lineBreakNeeded = True
                    finished = True
                End If
                lineLengthNow = p3 - p1
                ' Length of the line if the word just measured is kept on it.
                lineLengthOK = p3 - p2
                ' The line is emitted only once it passes the width, and it includes the word that
                ' pushed it over; e.g. with words ending at offsets 70 and 82, the comment carries
                ' 82 characters.
                If (lineLengthOK > maxCommentWidth) Then
                    lineBreakNeeded = True
                End If
                If (lineBreakNeeded) Then
                    ssb.Append(" ")
                    ssb.Append(" ")
                    ' The text from the line start up to and including the current word is
                    ' emitted.
                    ssb.Append(anInSomeComment.Substring(p2, lineLengthOK))
                    ssb.Append(" ")
                    ssb.Append("   ")
                    Dim tmpStr As String
                    tmpStr = ssb.ToString
                    anInOutSomeTextWriter.WriteComment(tmpStr)
                    ' After the last line the builder is left holding that comment's text.
                    If (Not finished) Then
                        p2 = p3
                        ssb.Length = 0
                    End If
                End If
                ' Measuring continues from after the current word whether or not a line was
                ' emitted.
                p1 = p3
            End While
        Else
            ' Algorithm 1, simple.
            Dim tmpStr As String
            ' Algorithm 1 writes the whole text as one comment, unwrapped.
            tmpStr = "  " & anInSomeComment & "  "
            anInOutSomeTextWriter.WriteComment(tmpStr)
        End If
    End Sub


    ''' <summary>
    ''' Writes a comment holding only spaces, used as a visual spacer between header sections.
    ''' </summary>
    Public Shared Sub SDUP_emptyCommentLine(ByRef anInOutSomeTextWriter As XmlTextWriter)
        Dim emptyComment As String = "                                                            "
        anInOutSomeTextWriter.WriteComment(emptyComment)
    End Sub


    ''' <summary>
    ''' Opens Explorer with the item selected; if neither a file nor a folder exists at the path, it
    ''' tells the user and opens the nearest existing parent folder, or opens nothing when none is
    ''' found before the drive root.
    ''' </summary>
    Public Shared Sub showFileInWindowsExplorer(ByRef anInDiskItemPath As String, ByRef anInFileNotExistMsg As String)
        Dim shellExecuteFilePath As String = anInDiskItemPath
        Dim searchMode As Boolean = True
        Dim fileOrFolderExists As Boolean

        Dim diskItemExists1 As Boolean = File.Exists(anInDiskItemPath)
        Dim diskItemExists2 As Boolean = Directory.Exists(anInDiskItemPath)
        fileOrFolderExists = diskItemExists1 Or diskItemExists2
        ' Existence is tested both as a file and as a folder so a folder path is shown with itself
        ' selected.
        If Not fileOrFolderExists Then
            ' No such file or folder. Take the parent of it instead.
            Dim pathFolder As String
            Dim pathRoot As String
            pathRoot = Path.GetPathRoot(anInDiskItemPath)
            pathFolder = anInDiskItemPath
            Dim folderFound As Boolean = False
            ' Walks up one level per pass; e.g. "C:\data\gone\x.raw" tries "C:\data\gone" and then
            ' stops at "C:\data" if that exists.
            Do Until folderFound
                ' Reaching the root counts as not found and clears the path, so the root itself is
                ' never opened.
                If (pathFolder = pathRoot) Then
                    pathFolder = ""
                    folderFound = True
                Else
                    pathFolder = Path.GetDirectoryName(pathFolder)
                    If Directory.Exists(pathFolder) Then
                        folderFound = True
                    End If
                End If
            Loop
            shellExecuteFilePath = pathFolder
            Dim notExistMsg1 As String
            notExistMsg1 = "File does not exist: " & anInDiskItemPath & ". "
            Dim notExistMsg2 As String = Nothing
            ' An empty path turns off Explorer, so only the message box is shown.
            If shellExecuteFilePath = "" Then
                notExistMsg2 = ""
                searchMode = False
            Else
                notExistMsg2 = "An existing containing folder, " & shellExecuteFilePath & ", will be opened instead."
            End If
            MsgBox(notExistMsg1 & notExistMsg2, MsgBoxStyle.OkOnly)
        End If
        ' Reached for an existing item or a found parent folder.
        If searchMode Then
            Dim fileToSelect As String = "explorer.exe"
            Dim winExplorerOptions As String
            Dim winExplorerOptionHead As String = "/e,/select,"""
            ' A substituted parent folder is opened without /select, since the original item is
            ' not there to select.
            If Not fileOrFolderExists Then
                winExplorerOptionHead = "/e,"""
            End If
            Dim winExplorerOptionTail As String = """"
            winExplorerOptions = winExplorerOptionHead & shellExecuteFilePath & winExplorerOptionTail
            ' The path is wrapped in quotes so paths with spaces stay one argument; e.g. an
            ' existing file gives /e,/select,"C:\data\x.raw".
            Process.Start(fileToSelect, winExplorerOptions)
        End If
    End Sub

End Class
