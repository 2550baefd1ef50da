Imports System.Text
Namespace massSpectrometryBase
Public Class PILoutUtil
    ''' <summary>
    ''' Writes all X values on one line, tab-separated with no trailing tab. An empty list gives an
    ''' empty string. Every item must be a signalStructure or the loop cast fails.
    ''' </summary>
    Public Shared Function dumpXpointsInOneLine(ByRef anInsignalToUse As ArrayList) As String
        Dim asb As New StringBuilder(1024)
        Dim aLoopCounter As Integer = 0
        ' Index of the last point, used to skip the tab after it.
        Dim aNumPts As Integer = anInsignalToUse.Count - 1
        For Each aSig As signalStructure In anInsignalToUse
            asb.Append(aSig.Xsig)
            If (aLoopCounter <> aNumPts) Then
                asb.Append(ControlChars.Tab)
            End If
            aLoopCounter = aLoopCounter + 1
        Next
        Return (asb.ToString())
    End Function
    Private Structure datapointSeparationInfoStructure
        Public datapointSeparation As Double
        Public startX As Double
        Public endX As Double
    End Structure

    ''' <summary>
    ''' Writes the header lines, an X/Y column header, then one tab-separated line per point.
    ''' Consecutive X differences are taken as point spacing, so points are expected in ascending X
    ''' order. An empty list yields only the header.
    ''' </summary>
    Public Shared Function dumpXYSpectrumPoints(ByRef anInsignalToUse As List(Of signalStructure), _
            ByVal aDataTitle As String, _
            ByRef anInAAseq As String, _
            ByRef anInAccNum As String, _
            ByRef anInDatatypeStr As String, _
            ByVal anInInsertZeros As Boolean) As String
        Dim RetValue As String = ""
        'to insert zeros we will find out the separatin betzeen points and insert a zero peak
        'on the left and right side of the isolated data.

        '----------------------------------------------------------
        Dim asb As New StringBuilder(30000)

        asb.Append(anInDatatypeStr)
        asb.Append(" for peptide ")
        asb.Append(anInAAseq)
        asb.Append(" in ")
        asb.Append(anInAccNum)
        asb.Append(ControlChars.NewLine)
        asb.Append("Spectrum header: ")
        asb.Append(aDataTitle)
        asb.Append(ControlChars.NewLine)
        asb.Append(ControlChars.NewLine)
        '----------------------------------------------------------

        'For now: actual format:
        'x, y
        ' i.e.
        'signalStructure:::::
        '1164.83	-0.214780029
        asb.Append("X")
        asb.Append(ControlChars.Tab)
        asb.Append("Y")
        asb.Append(ControlChars.NewLine)

        'Get the a representative data-point separation, so we can tell infer if we need to insert a zero data-point
        ' to "approximate" a line.
        Dim lastDatapointSeparation As New ArrayList

        'If we are measuring a data-point separation that is too big, we will be wasting time plotting "zero's" for the region 
        ' where we will probably not draw. 
        'we need at least two points to determine the separation of points. Let's pick 100 Da 
        Dim probableMax As Double = 100
        Dim halfProbableMax As Double = probableMax / 2
        ' -100 marks "no window yet"; the first X opens a window of probableMax, which relies on X
        ' being non-negative.
        Dim startX As Double = -100
        Dim endX As Double = -100
        Dim aMeasuredDataPointSeparation As Double = 1000
        Dim lastX As Double = -100

        Dim aSigListLength As Integer = anInsignalToUse.Count
        Dim aSigIndex As Integer = 0
        ' Splits the X range into windows of about 100 and records the smallest spacing in each.
        ' Example: points every 0.5 from 500 give startX 500 and endX 600; the first X past 600
        ' records spacing 0.5 for 500 to 600 and opens 600 to 700.
        For Each aSig As signalStructure In anInsignalToUse
            aSigIndex = aSigIndex + 1
            Dim aX As Double = aSig.Xsig
            Dim separation As Double
            separation = aX - lastX
            If (startX < 0) Then
                startX = aX
                endX = startX + probableMax
            End If
            If (separation < aMeasuredDataPointSeparation) Then
                aMeasuredDataPointSeparation = separation
            End If
            If (aX > endX) Or (aSigIndex = aSigListLength) Then
                ' The last point forces a record whose window ends past it, so the lookup below
                ' finds a window for every X.
                If (aSigIndex = aSigListLength) Then
                    endX = aX + 5
                End If
                ' A window whose smallest spacing exceeds 50 is too sparse to measure, so it is
                ' widened by another 100 instead of being recorded; the last one is recorded.
                If (aMeasuredDataPointSeparation > halfProbableMax) AndAlso (aSigIndex <> aSigListLength) Then
                    endX = endX + probableMax
                Else
                    Dim aStruct As datapointSeparationInfoStructure
                    aStruct.datapointSeparation = aMeasuredDataPointSeparation
                    aStruct.startX = startX
                    aStruct.endX = endX
                    lastDatapointSeparation.Add(aStruct)

                    aMeasuredDataPointSeparation = 1000

                    startX = endX
                    endX = endX + probableMax
                End If
            End If
            lastX = aX
        Next

        Dim j As Integer
        Dim currentSepInfo As datapointSeparationInfoStructure
        ' Negative sentinels make the first point look up its window and see zero separation, so
        ' no zeros are inserted before it.
        currentSepInfo.endX = -10
        lastX = -10
        Dim X As Double
        j = 0
        For Each aSig As signalStructure In anInsignalToUse
            X = aSig.Xsig
            If (lastX < 0) Then lastX = X
            Dim separation As Double
            separation = X - lastX
            If (X >= currentSepInfo.endX) Then
                ' Advance to the first recorded window whose endX lies beyond X.
                Do While X >= (CType(lastDatapointSeparation(j), datapointSeparationInfoStructure).endX)
                    j = j + 1
                Loop
                currentSepInfo = CType(lastDatapointSeparation(j), datapointSeparationInfoStructure)
            End If
            ' A gap over 1.5 times the window spacing gets two zero-intensity points a quarter
            ' spacing inside each end. Example: spacing 0.5 and a gap from 510 to 520 add zeros at
            ' 510.125 and 519.875.
            If (anInInsertZeros) AndAlso (separation > (currentSepInfo.datapointSeparation * 1.5)) Then
                Dim midSeparation As Double = currentSepInfo.datapointSeparation * 0.25
                asb.Append(lastX + midSeparation)
                asb.Append(ControlChars.Tab)
                asb.Append(0)
                asb.Append(ControlChars.NewLine)
                asb.Append(X - midSeparation)
                asb.Append(ControlChars.Tab)
                asb.Append(0)
                asb.Append(ControlChars.NewLine)
            End If
            ' Measured points use five decimals; inserted zeros use default Double formatting.
            asb.Append(aSig.Xsig.ToString("0.00000"))
            asb.Append(ControlChars.Tab)
            asb.Append(aSig.Ysig.ToString("0.00000"))

            asb.Append(ControlChars.NewLine)
            lastX = X
        Next

        RetValue = asb.ToString()
        Return RetValue
    End Function

End Class
End Namespace
