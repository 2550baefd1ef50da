Imports System
Imports massSpectrometryBase


Namespace MolecularSharedStructures
<Serializable()> Public Structure quantitationModeStructure
    Public uniqueID As Integer
    Public numberOfMods As Integer
    Public firstModID As Integer
    Public secondModID As Integer
    Public GUIname As String
    Public xxxGUInameIndex As Integer
    Public collisionCount As Integer         'allows repetitive methodology for calculating ratios of t-butyl labels on subsequent collision
    Public baseModification As Integer 'in cases of repetitive label calculations, the first PQD label position against which ratios are measured in subsequent collision products
End Structure

<Serializable()> Public Structure fullQuantDefinitionsStructure
    ''' <summary>
    ''' The XML element is named quantSpecList whatever this field is called, so renaming the field
    ''' does not change the saved files.
    ''' </summary>
    <Xml.Serialization.XmlArrayAttribute("quantSpecList")> <Xml.Serialization.XmlArrayItemAttribute(GetType(quantitationModeStructure), ElementName:="quantitationModeStructure", IsNullable:=False)> Public quantSpecList2 As List(Of quantitationModeStructure)   'list of quantitation strategies
    ''' <summary>
    ''' Only quantModificationStructure is declared as an item type here, so any other object put in
    ''' this ArrayList makes XML serialization fail.
    ''' </summary>
    <Xml.Serialization.XmlArrayAttribute("quantModList")> <Xml.Serialization.XmlArrayItemAttribute(GetType(massSpectrometryBase.quantModificationStructure), ElementName:="quantModificationStructure", IsNullable:=False)> Public quantModList As ArrayList
End Structure
End Namespace
