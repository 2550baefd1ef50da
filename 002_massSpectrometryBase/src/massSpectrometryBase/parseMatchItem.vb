' Holds a parse rule made of a regular expression, a slope and offset pair and a comment, with a
' factory for its default values. A comparer orders TITLElineParsingStructure items by
' GUInameIndex2 first and by ID3 second, so it can be given to a generic sort.
Namespace massSpectrometryBase
Public Structure parseMatchItemStructure
    Public regularExpression As String
    Public slope2 As Double
    Public offset2 As Double
    Public defaultComment As String

    ''' <summary>
    ''' Returns a rule whose pattern is not expected to match, with slope 1 and offset 0.
    ''' </summary>
    Shared Function defaultValues() As parseMatchItemStructure
        Dim toReturn As parseMatchItemStructure
        toReturn.defaultComment = "Some default comment."
        toReturn.regularExpression = "thisWillProbablyMatchNothing"
        toReturn.slope2 = 1
        toReturn.offset2 = 0
        Return toReturn
    End Function
End Structure

Friend Class TITLEdefs_SortByGUIIndexOrder
    Implements System.Collections.Generic.IComparer(Of TITLElineParsingStructure)
    ''' <summary>
    ''' Returns 1, -1 or 0. For example, items with GUInameIndex2 2 and ID3 5 versus 2 and 7 give
    ''' -1, and items equal on both fields give 0.
    ''' </summary>
    Public Function Compare(ByVal aItem1 As TITLElineParsingStructure, ByVal aItem2 As TITLElineParsingStructure) As Integer Implements System.Collections.Generic.IComparer(Of TITLElineParsingStructure).Compare
        Compare = 0 '' assume all equal, but try to find cases that are not equal.
        Dim id1 As Integer  'generic variable, used as a scratch variable in most case.
        If aItem1.GUInameIndex2 > aItem2.GUInameIndex2 Then Compare = 1 : Exit Function
        If aItem1.GUInameIndex2 < aItem2.GUInameIndex2 Then Compare = -1 : Exit Function

        ' ID3 is reached only when the GUInameIndex2 values are equal, and it breaks the tie.
        id1 = aItem1.ID3
        Dim id2 As Integer = aItem2.ID3
        If id1 > id2 Then
            Compare = 1
            Exit Function
        End If
        If (id1 < id2) Then
            Compare = -1
            Exit Function
        End If
    End Function ' Compare
End Class ' SortByGUIIndexOrder
End Namespace
