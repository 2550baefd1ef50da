Imports System.Runtime.Serialization.Formatters.Soap
Imports system.Runtime.Serialization

Namespace massSpectrometryBase
''' <summary>
''' Copying this structure copies only references to the two ArrayLists, so both copies share the
''' same lists; a default instance holds Nothing in both.
''' </summary>
Public Structure quantValuesStructure
    ''' <summary>
    ''' Items are stored as Object, so readers must cast each difference back to its numeric type.
    ''' </summary>
    Public Diffs1FromBase As ArrayList  'eg: -56.0 (for isopropyl) for the first detected amino acid, -18 for t-butyl ... should typically be a negative number!
    Public Diffs2FromBase As ArrayList  'eg: -112.0 (for two isopropyls) for the first detected amino acid
    Public AAfilter As String         'Specifies the amino acids that must be present to allow the specific label.  Eg: "Y" to place a phospho label, "None" to bypass this test
End Structure

Public Structure TITLElineParsingStructure
    Public parseFormatComments As String
    Public formatName As String
    Public ID3 As Integer                   'a general, sequential index value for a given title format
    Public GUInameIndex2 As Integer
    Public retentionTime3 As parseMatchItemStructure
    Public experiment3 As parseMatchItemStructure
    Public cycles3 As parseMatchItemStructure
    Public rawFile3 As parseMatchItemStructure
    Public scanNumber3 As parseMatchItemStructure
End Structure

Public Structure taggingStruct 'unused structure  (7-5-08)
    Public tag2 As String             'added to x/u/c/THO2 tag to create the label name... may also be based on an added charge count?  MayBe "u"
End Structure
End Namespace
