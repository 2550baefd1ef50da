Imports System.Text

Namespace massSpectrometryBase
Public Class tagging
    'Embedded tags are a way to send tagging information thru MSLIMS.
    Public Shared Function extractTags(ByRef anInEmbeddedTags As String) As List(Of taggingStruct)
        'expected format
        'MTAGS: A, B, C.
        'where A, B, C are tags.

        Dim aRetTags As List(Of taggingStruct) = Nothing
        ' Returns Nothing, not an empty list, when the marker is absent or no comma follows it.
        Dim aTagsStartPos As Integer
        aTagsStartPos = anInEmbeddedTags.IndexOf("MTAGS: ")
        If (aTagsStartPos >= 0) Then
            ' Skip the 7 characters of "MTAGS: " so the first tag starts right after the marker.
            aTagsStartPos = aTagsStartPos + 7
            Dim aSentinelPos As Integer = anInEmbeddedTags.IndexOf(".", aTagsStartPos)
            Dim aTagPos As Integer
            Dim aCommaPos As Integer
            Dim aTagLength As Integer
            aTagPos = aTagsStartPos
            aCommaPos = aTagPos
            ' Only text ended by a comma becomes a tag. outputTags writes a comma after every tag,
            ' so "MTAGS: A,B,." reads back as A and B. The loop stops when no further comma is
            ' found before the period.
            Do While (aCommaPos <= aSentinelPos) AndAlso (aCommaPos >= 0)
                aCommaPos = anInEmbeddedTags.IndexOf(",", aTagPos)
                If (aCommaPos >= 0) AndAlso (aCommaPos < aSentinelPos) Then
                    aTagLength = aCommaPos - aTagPos
                    Dim anExtractedTag As String = anInEmbeddedTags.Substring(aTagPos, aTagLength)
                    Dim aTagValue As New taggingStruct
                    aTagValue.tag2 = anExtractedTag
                    If (aRetTags Is Nothing) Then aRetTags = New List(Of taggingStruct)()
                    aRetTags.Add(aTagValue)
                    aCommaPos = aCommaPos + 1
                    aTagPos = aCommaPos
                End If
            Loop
        End If
        Return aRetTags
    End Function

    ''' <summary>
    ''' Clears the scratch buffer, then writes every tag followed by a comma and ends with a period.
    ''' A Nothing list gives an empty string; an empty list trips the assert.
    ''' </summary>
    Public Shared Function outputTags(ByRef anInTags As List(Of taggingStruct), ByRef anInOutScratch As StringBuilder) As String
        anInOutScratch.Length = 0
        If Not (anInTags Is Nothing) Then
            Trace.Assert(anInTags.Count > 0, "PIL ASSERT. anInTags is empty. In outputTags().")
            anInOutScratch.Append("MTAGS: ")
            Dim aTag As taggingStruct
            For Each aTag In anInTags
                anInOutScratch.Append(aTag.tag2)
                anInOutScratch.Append(",")
            Next
            anInOutScratch.Append(".")
        End If
        Return anInOutScratch.ToString()
    End Function
    ''' <summary>
    ''' Only the first tag is returned; a Nothing list gives an empty string.
    ''' </summary>
    Public Shared Function primaryTag(ByRef anInTags As List(Of taggingStruct), ByRef anInOutScratch As StringBuilder) As String
        anInOutScratch.Length = 0
        If Not (anInTags Is Nothing) Then
            Trace.Assert(anInTags.Count > 0, "PIL ASSERT. anInTags is empty. In outputTags().")
            anInOutScratch.Append(anInTags(0).tag2)
        End If
        Return anInOutScratch.ToString()
    End Function

End Class
End Namespace
