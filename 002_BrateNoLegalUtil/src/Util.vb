Public Class Util : Inherits System.ComponentModel.Component

#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' The parameterless constructor runs first, so components exists before this component is
        ' added to Container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#End Region


    'Accepts a string containing a Land Description as input
    'Returns a 16-bit integer, each bit representing an 1/16th of a section
    '   If the "n" bit is set, the LD for that 1/16th of the section is referenced
    Public Function GetLegalBits(ByVal LegalDescription As String) As Integer
        Dim aBooleanArray(15) As Boolean
        aBooleanArray = GetLegalMatrix(LegalDescription)
        Return MatrixToInt(aBooleanArray)
    End Function
    Public Function GetLegalMatrix(ByVal LegalDescription As String) As Array
        Dim aBooleanArray(15) As Boolean
        Dim aLegal() As String
        Dim iIndex, iQuarter, iQuarterQuarter As Integer
        Dim sQuarterPart, sQuarterQuarterPart As String
        Dim aQuarters(1) As Char
        Dim sQuarter As String = ""
        Dim sQuarterQuarter As String = ""

        'Legal = Section, Township, Range, Meridian
        'For now, just worry about Section

        aQuarters(0) = "2"
        aQuarters(1) = "4"

        Select Case LegalDescription
            Case ""
            Case Else
                aLegal = LegalDescription.Split(",")
                If aLegal.Length > 0 Then
                    ' Parts only ever set cells, so repeated or overlapping parts such as "N2,
                    ' NW4" give the same result as "N2". Unrecognized parts are ignored.
                    For Each sQuarterPart In aLegal
                        ' Case and surrounding spaces are removed, so " nw4" matches "NW4".
                        sQuarterPart = sQuarterPart.ToUpper.Trim
                        Select Case sQuarterPart
                            Case "ALL"
                                For iQuarter = 1 To 4
                                    MatrixSetQuad(aBooleanArray, iQuarter, True)
                                Next
                            Case "N2"
                                MatrixSetQuad(aBooleanArray, 1, True)
                                MatrixSetQuad(aBooleanArray, 2, True)
                            Case "E2"
                                MatrixSetQuad(aBooleanArray, 2, True)
                                MatrixSetQuad(aBooleanArray, 4, True)
                            Case "S2"
                                MatrixSetQuad(aBooleanArray, 3, True)
                                MatrixSetQuad(aBooleanArray, 4, True)
                            Case "W2"
                                MatrixSetQuad(aBooleanArray, 1, True)
                                MatrixSetQuad(aBooleanArray, 3, True)
                            Case "NW4"
                                MatrixSetQuad(aBooleanArray, 1, True)
                            Case "NE4"
                                MatrixSetQuad(aBooleanArray, 2, True)
                            Case "SW4"
                                MatrixSetQuad(aBooleanArray, 3, True)
                            Case "SE4"
                                MatrixSetQuad(aBooleanArray, 4, True)
                            Case Else
                                'Maybe SW4 SE4, etc. ???
                                iIndex = sQuarterPart.IndexOfAny(aQuarters)
                                ' A part must have a "2" or "4" after at least one letter. Parts
                                ' with neither, or that start with a digit, are skipped without
                                ' effect.
                                If iIndex > 0 Then
                                    ' sQuarter keeps everything up to and including the first "2"
                                    ' or "4". So "NE4SW4" splits into "NE4" and "SW4", and "N2SE4"
                                    ' into "N2" and "SE4".
                                    sQuarter = sQuarterPart.Substring(0, iIndex + 1).ToUpper
                                    If sQuarterPart.Length > iIndex + 1 Then
                                        sQuarterQuarter = sQuarterPart.Substring(iIndex + 1, sQuarterPart.Length - (iIndex + 1)).ToUpper
                                    End If
                                    Select Case sQuarter
                                        Case "NW4"
                                            iQuarter = 1
                                        Case "NE4"
                                            iQuarter = 2
                                        Case "SW4"
                                            iQuarter = 3
                                        Case "SE4"
                                            iQuarter = 4
                                        ' A half as the leading token marks two cells in the
                                        ' trailing quarter, so "N2SW4" sets cells 8 and 9.
                                        Case "N2"
                                            iQuarter = 5
                                        Case "E2"
                                            iQuarter = 6
                                        Case "S2"
                                            iQuarter = 7
                                        Case "W2"
                                            iQuarter = 8
                                        Case Else
                                            iQuarter = 0
                                    End Select

                                    Select Case sQuarterQuarter
                                        Case "NW4"
                                            iQuarterQuarter = 1
                                        Case "NE4"
                                            iQuarterQuarter = 2
                                        Case "SW4"
                                            iQuarterQuarter = 3
                                        Case "SE4"
                                            iQuarterQuarter = 4
                                        Case Else
                                            iQuarterQuarter = 0
                                    End Select
                                    If iQuarterQuarter <> 0 Then
                                        If iQuarter > 0 And iQuarter < 5 Then
                                            ' The arguments go in swapped order. The leading token
                                            ' of the part picks the cell within a quarter, and the
                                            ' trailing token picks the quarter. So "NE4SW4", the
                                            ' NE quarter of the SW quarter, sets cell 9.
                                            MatrixSetQuarterQuarter(aBooleanArray, iQuarterQuarter, iQuarter, True)
                                        ElseIf iQuarter = 5 Then
                                            'N2
                                            MatrixSetQuarterQuarter(aBooleanArray, iQuarterQuarter, 1, True)
                                            MatrixSetQuarterQuarter(aBooleanArray, iQuarterQuarter, 2, True)
                                        ElseIf iQuarter = 6 Then
                                            'E2
                                            MatrixSetQuarterQuarter(aBooleanArray, iQuarterQuarter, 2, True)
                                            MatrixSetQuarterQuarter(aBooleanArray, iQuarterQuarter, 4, True)
                                        ElseIf iQuarter = 7 Then
                                            'S2
                                            MatrixSetQuarterQuarter(aBooleanArray, iQuarterQuarter, 3, True)
                                            MatrixSetQuarterQuarter(aBooleanArray, iQuarterQuarter, 4, True)
                                        ElseIf iQuarter = 8 Then
                                            'W2
                                            MatrixSetQuarterQuarter(aBooleanArray, iQuarterQuarter, 1, True)
                                            MatrixSetQuarterQuarter(aBooleanArray, iQuarterQuarter, 3, True)
                                        End If
                                    End If
                                End If
                        End Select
                    Next
                End If
        End Select
        Return aBooleanArray
    End Function
    ''' <summary>
    ''' Arrays are reference types, so setting elements through aMatrix changes the caller's array
    ''' even though it is passed ByVal.
    ''' </summary>
    Private Sub MatrixSetQuad(ByVal aMatrix As Array, ByVal iQuad As Integer, ByVal bStatus As Boolean)
        Dim aSub(3), iStart, sub1 As Long

        'M.atrix is a 16-width boolean array which represents the 16 1/16th's of standard sections
        '1/16th has 1/4 share, and the maximum legal description might be (Section, Township, Range, Meridian)
        ' unless a Land Reference is included, which would add 1/16th to the matrix.
        'Otherwise, 1/16th, 1/4, 1/2, 1/1 section.
        'The matrix can be seen as:
        '  0  1  2  3
        '  4  5  6  7
        '  8  9 10 11
        ' 12 13 14 15

        aSub(0) = 0
        aSub(1) = 1
        aSub(2) = 4
        aSub(3) = 5
        ' Callers pass only 1 to 4. Any other value leaves iStart at 0.
        Select Case iQuad
            Case 1
                iStart = 0
            Case 2
                iStart = 2
            Case 3
                iStart = 8
            Case 4
                iStart = 10
        End Select
        For sub1 = 0 To 3
            aSub(sub1) += iStart
            MatrixSetSixteenth(aMatrix, aSub(sub1), bStatus)
        Next
    End Sub
    Private Sub MatrixSetQuarterQuarter(ByVal aMatrix As Array, ByVal iQuarter As Integer, ByVal iQuarterQuarter As Integer, _
                                        ByVal bStatus As Boolean)
        Dim aSub(3), iStart As Long

        'M.atrix is a 16-width boolean array which represents the 16 1/16th's of standard sections
        'The maximum legal description might be (Section, Township, Range, Meridian)
        ' unless a Land Reference is included, which would add 1/16th to the matrix.
        'Otherwise, 1/16th, 1/4, 1/2, 1/1 section.
        'The matrix can be seen as:
        '  0  1  2  3
        '  4  5  6  7
        '  8  9 10 11
        ' 12 13 14 15

        aSub(0) = 0
        aSub(1) = 1
        aSub(2) = 4
        aSub(3) = 5
        Select Case iQuarter
            Case 1
                iStart = 0
            Case 2
                iStart = 2
            Case 3
                iStart = 8
            Case 4
                iStart = 10
        End Select
        ' iQuarterQuarter must be 1 to 4, or the array index is out of range.
        aSub(iQuarterQuarter - 1) += iStart
        MatrixSetSixteenth(aMatrix, aSub(iQuarterQuarter - 1), bStatus)
    End Sub
    Private Sub MatrixSetSixteenth(ByVal aMatrix As Array, ByVal iSixteenth As Integer, ByVal bStatus As Boolean)
        aMatrix(iSixteenth) = bStatus
    End Sub
    Private Function MatrixToInt(ByVal Matrix() As Boolean) As Integer
        Dim sub1 As Integer
        Dim iMultiplier As Integer = 1
        Dim smallInteger As Integer

        If Matrix.Length > 0 Then
            ' Cell 0 becomes the highest bit and cell 15 the lowest. For "NW4", cells 0, 1, 4 and
            ' 5 are set, giving 32768 + 16384 + 2048 + 1024 = 52224. "ALL" gives 65535 and an
            ' empty description gives 0.
            For sub1 = 15 To 0 Step -1
                smallInteger += IIf(Matrix(sub1), 1, 0) * iMultiplier
                iMultiplier *= 2
            Next
        End If

        Return smallInteger

    End Function

    ''' <summary>
    ''' Get a range of lots given two lots.
    ''' </summary>
    ''' <param name="startLot">First Lot to consider</param>
    ''' <param name="endLot">Second lot. Must be same except for a number or alpha modification</param>
    ''' <returns>List containing all lots between firstLot and secodLot. Inclusive.</returns>
    ''' <remarks></remarks>
    Public Function GetLotRange(ByVal startLot As String, ByVal endLot As String) As System.Collections.Generic.List(Of String)
        Dim lotList As New List(Of String)    ' List of output lots
        Dim lengthList As New List(Of Integer)      ' List of ranges for each lot component between start and end
        Dim loopIndexes As New List(Of Integer)     ' List of indexes used to look through component combinations.
        ' Both lots are upper-cased before splitting, so letters in the output are upper case. An
        ' invalid range returns an empty list rather than throwing.
        If RangeIsValid(startLot.ToUpper, endLot.ToUpper) Then
            Dim splitLot1 As List(Of String) = SplitLotPieces(startLot.ToUpper)
            Dim splitLot2 As List(Of String) = SplitLotPieces(endLot.ToUpper)

            '================================
            ' Find the lengthList using splitLot1 and spltLot2
            For i As Integer = 0 To splitLot1.Count - 1
                If IsNumeric(splitLot1(i)) Then
                    ' Each range is end minus start for one component, and RangeIsValid has
                    ' already ensured none is negative. Alpha components are always a single
                    ' character, because SplitLotPieces joins only consecutive digits, so Asc sees
                    ' the whole component.
                    lengthList.Add(CType(splitLot2(i), Double) - CType(splitLot1(i), Double))
                Else
                    lengthList.Add(Asc(splitLot2(i)) - Asc(splitLot1(i)))
                End If
                loopIndexes.Add(0)
            Next
            '================================
            ' Find total number of lots.
            Dim iLots As Integer = 1
            For Each range In lengthList
                ' The total is the product of (range + 1), so "1A" to "3C" gives 3 x 3 = 9 lots.
                iLots *= (range + 1)
            Next
            ' This check runs before any lot is built, so an oversized range throws without
            ' producing a partial list.
            If iLots > 5000 Then
                Throw New Exception("Number of lots exceeds maximum of 5000.")
            End If

            '=================================
            'Add startLot and all components incremented by each of the loop indexes.
            Do
                Dim newLot As String = String.Empty
                For i As Integer = 0 To splitLot1.Count - 1
                    If IsNumeric(splitLot1(i)) Then
                        ' Numbers are rebuilt from their value, so leading zeros are not kept:
                        ' "007" to "009" yields "7", "8" and "9".
                        newLot &= CType(splitLot1(i), Double) + loopIndexes(i)
                    Else
                        newLot += Chr(Asc(splitLot1(i)) + loopIndexes(i))
                    End If
                Next
                lotList.Add(newLot)
                '========================
                ' Increment loop indexes.
                For i As Integer = splitLot1.Count - 1 To 0 Step -1
                    If loopIndexes(i) < lengthList(i) Then
                        loopIndexes(i) += 1
                        Exit For
                    Else
                        loopIndexes(i) = 0
                    End If
                Next

                '=========================================
                'The loop will keep incrementing the loop
                ' indexes until all are zero again, at which
                ' point all lot combinations will have been found.
                Dim cumIndex As Integer = 0
                For Each Index In loopIndexes
                    cumIndex += Index
                Next
                ' When start and end are equal, every range is 0, the first increment wraps all
                ' indexes, and exactly one lot is returned.
                If cumIndex = 0 Then
                    Exit Do
                End If
            Loop
        End If
        Return lotList
    End Function

    ''' <summary>
    ''' Take a string and break it into a series of lot strings. Each new lot is numeric,
    '''  alpha, numeric, alpha, etc...
    ''' </summary>
    ''' <param name="lot">Lot to be broken into components.</param>
    ''' <returns>List of Lot components in numeric/alpha order.</returns>
    ''' <remarks></remarks>
    Public Function SplitLotPieces(ByVal lot As String) As System.Collections.Generic.List(Of String)
        Dim useList As Boolean = True
        Dim prevIsNumber As Boolean = False
        Dim lotList As New List(Of String)
        Dim prevChar As String

        ' Only consecutive digits are joined. Every other character, letter or not, becomes its
        ' own component, so "12AB-3" splits into "12", "A", "B", "-" and "3".
        For Each c In lot
            If (useList) Then
                prevChar = CType(c, String)
                prevIsNumber = Char.IsNumber(c)
                useList = False
            Else
                If Char.IsNumber(c) And prevIsNumber Then
                    prevChar += CType(c, String)
                Else
                    lotList.Add(prevChar)
                    prevChar = CType(c, String)
                End If
                prevIsNumber = Char.IsNumber(c)
            End If
        Next

        ' An empty lot never sets prevChar, so an empty list is returned.
        If prevChar <> String.Empty Then
            lotList.Add(prevChar)
        End If

        Return lotList
    End Function


    ''' <summary>
    ''' Validate two lot inputs. Checks to make sure that the two input lots are the same with a numeric/alpha change
    '''   and that the nth lot is less than the (n + 1)th lot and that the (n + 2)th lot is less than the (n + 1)th lot.
    ''' </summary>
    ''' <param name="firstLot">First lot in the range</param>
    ''' <param name="secondLot">Second lot in the range</param>
    ''' <returns>True if the range is valid, false otherwise.</returns>
    ''' <remarks></remarks>
    Public Function RangeIsValid(ByVal firstLot As String, ByVal secondLot As String) As Boolean
        Dim iRet As Integer = 0
        Dim lotList1 As List(Of String) = SplitLotPieces(firstLot)
        Dim lotList2 As List(Of String) = SplitLotPieces(secondLot)
        Dim index As Integer
        ' Both lots must split into the same number of components, and each pair must be both
        ' digits or both letters. A component such as "-" fails both tests and makes the range
        ' invalid.
        If lotList1.Count = lotList2.Count Then
            For index = 0 To lotList1.Count - 1
                If IsNumeric(lotList1(index)) And IsNumeric(lotList2(index)) Then
                    ' Val compares by value, so "010" and "10" count as equal.
                    If Val(lotList2(index)) > Val(lotList1(index)) Then
                        iRet += 1       ' iRet is incremented to show that a "greater" numeric lot was found
                    ElseIf Val(lotList2(index)) = Val(lotList1(index)) Then
                        'Do nothing. numeric values are equal so continue to next component.
                    Else
                        iRet = -1       ' Since num1 > num2 set iRet to -1 and get out.
                        Exit For
                    End If

                ElseIf IsAlpha(lotList1(index)) And IsAlpha(lotList2(index)) Then
                    If lotList2(index).ToUpper > lotList1(index).ToUpper Then
                        iRet += 1       ' iRet is incremented because alpha2 > alpha1
                    ElseIf lotList2(index).ToUpper = lotList1(index).ToUpper Then
                        'Do nothing. Alpha values are equal so continue to next component.
                    Else
                        iRet = -1       ' iRet is set to -1 because alpha2 < alpha1 (Ex: c lot to b lot)
                        Exit For
                    End If
                Else
                    iRet = -1           ' iRet is set to Negative 1 because the types of characters in the string are different.
                    Exit For
                End If
            Next
        Else
            iRet = -1                   ' The number of components in both lots is different.
        End If

        ' Only the sign matters. Any decreasing component sets -1 and stops the loop, while equal
        ' lots give 0 and are still valid.
        Return iRet >= 0
    End Function

    ''' <summary>
    ''' Takes source as input. Loops through each character in source and if it is not a digit returns false,
    '''   otherwise, returns true. Source must be a string.
    ''' </summary>
    ''' <param name="source">String to check the numeric.</param>
    ''' <returns>True if source is a string purely containing digits. False otherwise.</returns>
    ''' <remarks></remarks>
    Public Function IsNumeric(ByVal source As String) As Boolean
        ' This class's IsNumeric is what the unqualified calls above resolve to, so "1.5" or "-3"
        ' count as non-numeric.
        Dim b As Boolean = True
        Dim c As Char
        If source.Length > 0 Then
            For Each c In source
                If Not System.Char.IsDigit(c) Then
                    b = False
                    Exit For
                End If
            Next
        Else
            b = False
        End If
        Return b
    End Function

    ''' <summary>
    ''' Takes source as input. Loops through each character in string and if it is not an alpha character returns false,
    '''   otherwise, returns true.
    ''' </summary>
    ''' <param name="source">String to check the alpha.</param>
    ''' <returns>True if source is a string purely alphabetic. False otherwise.</returns>
    ''' <remarks></remarks>
    Public Function IsAlpha(ByVal source As String) As Boolean
        Dim bRet As Boolean = True
        Dim c As Char
        ' An empty string is neither numeric nor alpha.
        If source.Length > 0 Then
            For Each c In source
                If Not System.Char.IsLetter(c) Then
                    bRet = False
                    Exit For
                End If
            Next
        Else
            bRet = False
        End If
        Return bRet
    End Function
End Class

''' <summary>
''' Values 1 to 4 match the quarter numbers GetLegalMatrix passes to MatrixSetQuad.
''' </summary>
Public Enum QuarterTypes
    NW4 = 1
    NE4 = 2
    SW4 = 3
    SE4 = 4
End Enum
Public Enum ResolutionModes
    Sixteenths = 0
    SixtyFourths = 1
End Enum
