Namespace massSpectrometryBase
''' <summary>
''' Spectrum classes. The rules file stores each value by its name, and
''' AppCommon2.loadSpectrumClassificationDefinitions2 reads the names back.
''' </summary>
Public Enum spectrumTypeEnum
    enumEmpty
    enumIsMSspectrum
    enumIsFragmentSpectrum
End Enum

Public Enum spectrumSubTypeEnum
    enumUnknownSpectrumType
    enumIsNormalMS
    enumIsZoomMS
    enumIsFragmentMS3
    enumIsFragmentCAD
    enumIsFragmentMPD
    enumIsFragmentECD
End Enum

Public Enum sourceTypeEnum
    enumEmpty
End Enum

Public Structure signalStructure
    Public Xsig As Double             'eg: m/z value
    Public Ysig As Double             'eg: intensity
End Structure

Public Structure quantModificationStructure
    Public uniqueID As Integer        'the ID that quantitationModeStructure.firstModID and secondModID point at
End Structure

''' <summary>
''' One spectrum header classification rule, see AppCommon2.defaultSpectrumClassificationItemFields.
''' </summary>
Public Structure classificationMatchingStructure
    Public matchFirst As String
    Public matchFirst_Source As String
    Public matchSecond As String
    Public matchSecond_Source As String
    Public mainClassification As spectrumTypeEnum
    Public spectrumSubType3 As spectrumSubTypeEnum
    Public matchOrder As Integer
    Public dataSource As sourceTypeEnum
    Public defaultSource As sourceTypeEnum
    Public spectrumSubTypeAndFragmentationMechanismName As String
    Public dataSourceName As String
End Structure

Public Structure spectrumClassificationDefinitionsStructure
    Public classificationList2 As List(Of classificationMatchingStructure)
End Structure
End Namespace
