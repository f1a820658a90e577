Partial Module Module1

    ''' <summary>
    ''' Turns a line distance (iX) and a generation code (iY), as built by CreateKinshipArray, into
    ''' a kinship term. sSex "M" or "F" picks the gendered word and any other value gives the
    ''' neutral one. On error it shows a message box and returns "".
    ''' </summary>
    Function GetRelationshipDesc(ByVal iX As Integer, ByVal iY As Integer, _
                ByVal sSex As String) As String
        Dim sRel As String = ""
        Dim sSuffix As String = ""
        Dim iGenCodeAdj As Integer = 0
        Try

            ' iX is 0 for the direct line. Otherwise it is twice the generation depth of the
            ' ancestor whose child starts the side line: 2 via parents, 4 via grandparents, 6 and
            ' 8 further up.
            Select Case iX
                Case 0  'direct line: parents and children etc.
                    Select Case iY
                        Case 0 : sRel = "Focus"
                        Case -1 'parent level
                            If sSex = "M" Then
                                sRel = "Father"
                            ElseIf sSex = "F" Then
                                sRel = "Mother"
                            Else
                                sRel = "Parent"
                            End If
                        Case 1 'child
                            If sSex = "M" Then
                                sRel = "Son"
                            ElseIf sSex = "F" Then
                                sRel = "Daughter"
                            Else
                                sRel = "Child"
                            End If
                        Case -2 'grandparent level
                            If sSex = "M" Then
                                sRel = "Grandfather"
                            ElseIf sSex = "F" Then
                                sRel = "Grandmother"
                            Else
                                sRel = "Grandparent"
                            End If
                        Case 2 'grandchild level
                            If sSex = "M" Then
                                sRel = "Grandson"
                            ElseIf sSex = "F" Then
                                sRel = "Granddaughter"
                            Else
                                sRel = "Grandchild"
                            End If
                        Case -3 'great grandparent level
                            If sSex = "M" Then
                                sRel = "Great Grandfather"
                            ElseIf sSex = "F" Then
                                sRel = "Great Grandmother"
                            Else
                                sRel = "Great Grandparent"
                            End If
                        Case 3 'great grandchild level
                            If sSex = "M" Then
                                sRel = "Great Grandson"
                            ElseIf sSex = "F" Then
                                sRel = "Great Granddaughter"
                            Else
                                sRel = "Great Grandchild"
                            End If
                        Case Else
                            If iY < 0 Then
                                If sSex = "M" Then
                                    sSuffix = " Grandfather"
                                ElseIf sSex = "F" Then
                                    sSuffix = " Grandmother"
                                Else
                                    sSuffix = " Grandparent"
                                End If
                            Else
                                If sSex = "M" Then
                                    sSuffix = " Grandson"
                                ElseIf sSex = "F" Then
                                    sSuffix = " Granddaughter"
                                Else
                                    sSuffix = " Grandchild"
                                End If
                            End If

                            ' Math.Abs lets ancestors and descendants share the count, so iY -4
                            ' gives "Great x2 Grandfather" and iY 5 gives "Great x3 Grandson".
                            iGenCodeAdj = Math.Abs(iY) - 2
                            sRel = "Great x" & iGenCodeAdj & sSuffix
                    End Select
                Case 2  'siblings and their children etc
                    Select Case iY
                        Case 0  'sibling
                            If sSex = "M" Then
                                sRel = "Brother"
                            ElseIf sSex = "F" Then
                                sRel = "Sister"
                            Else
                                sRel = "Sibling"
                            End If
                        Case 1  'niece or nephew
                            If sSex = "M" Then
                                sRel = "Nephew"
                            ElseIf sSex = "F" Then
                                sRel = "Niece"
                            Else
                                sRel = "Niece/Nephew"
                            End If
                        Case 2  'grand niece or nephew
                            If sSex = "M" Then
                                sRel = "Grand-Nephew"
                            ElseIf sSex = "F" Then
                                sRel = "Grand-Niece"
                            Else
                                sRel = "Grand-Niece/Nephew"
                            End If
                        Case 3  'great grand niece or nephew
                            If sSex = "M" Then
                                sRel = "Great Grand-Nephew"
                            ElseIf sSex = "F" Then
                                sRel = "Great Grand-Niece"
                            Else
                                sRel = "Great Grand-Niece/Nephew"
                            End If
                        Case Else   'great grand siblings
                            sRel = "other close relative"

                            If sSex = "M" Then
                                sSuffix = " Grand-Nephew"
                            ElseIf sSex = "F" Then
                                sSuffix = " Grand-Niece"
                            Else
                                sSuffix = " Grand-Niece/Nephew"
                            End If

                            ' For example, iY 4 gives "Great x2 Grand-Nephew".
                            iGenCodeAdj = Math.Abs(iY) - 2
                            sRel = "Great x" & iGenCodeAdj & sSuffix
                    End Select
                Case 4  'aunts and uncles
                    Select Case iY
                        Case 0 'first cousin
                            sRel = "First Cousin"
                        Case -1  'aunt or uncle
                            If sSex = "M" Then
                                sRel = "Uncle"
                            ElseIf sSex = "F" Then
                                sRel = "Aunt"
                            Else
                                sRel = "Aunt/Uncle"
                            End If
                        Case Else
                            ' iY counts the generations removed, so iY 1 (a first cousin's child)
                            ' gives "First Cousin, 1x removed".
                            sRel = "First Cousin, " & iY & "x removed"
                    End Select
                Case 6  'great aunts and uncles
                    Select Case iY
                        Case 0 'second cousin
                            sRel = "Second Cousin"
                        Case -1 '1st cousin once removed
                            sRel = "First Cousin, 1x removed"
                        Case 1  '2nd cousin once removed
                            sRel = "Second Cousin, 1x removed"
                        Case -2  'great aunt or uncle
                            If sSex = "M" Then
                                sRel = "Great Uncle"
                            ElseIf sSex = "F" Then
                                sRel = "Great Aunt"
                            Else
                                sRel = "Great Aunt/Uncle"
                            End If
                        Case Else
                            sRel = "Second Cousin, " & iY & "x removed"
                    End Select
                Case 8  'great-great aunts and uncles
                    Select Case iY
                        Case 0 'third cousin
                            sRel = "Third Cousin"
                        Case -1 '2nd cousin once removed
                            sRel = "Second Cousin, 1x removed"
                        Case -2 '1st cousin twice removed
                            sRel = "First Cousin, 2x removed"
                        Case -3  'great-great aunt or uncle
                            If sSex = "M" Then
                                sRel = "Great x2 Uncle"
                            ElseIf sSex = "F" Then
                                sRel = "Great x2 Aunt"
                            Else
                                sRel = "Great x2 Aunt/Uncle"
                            End If
                        Case Else
                            sRel = "Third Cousin, " & iY & "x removed"
                    End Select
                Case Else
                    ' "+" binds tighter than "&", so the sum is formed before joining: iX 10 and
                    ' iY -2 give "Related at distance 8".
                    sRel = "Related at distance " & iX + iY
            End Select
            GetRelationshipDesc = sRel

        Catch myerror As Exception
            GetRelationshipDesc = ""
            MsgBox(Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Returns two entries, index 0 from column 10 and index 1 from column 11 of the person's row.
    ''' CreateKinshipArray labels index 0 "M" and index 1 "F", so this order must stay. If the row
    ''' lookup gives 0 or less, both entries stay unset. On error it returns Nothing after a message
    ''' box.
    ''' </summary>
    Private Function GetParentArray(ByVal sMeID As String) As System.Array
        Try
            Dim sParentArray(1) As String
            Dim iRow As Integer
            iRow = GetPersonRowFromID(sMeID)
            If iRow > 0 Then
                sParentArray(0) = gArrPerson(10, iRow)
                sParentArray(1) = gArrPerson(11, iRow)
            End If
            GetParentArray = sParentArray
        Catch myerror As Exception
            MsgBox(Err.Description)
            GetParentArray = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Finds every person whose column 10 or 11 equals sParentID. The result is 2 by n: row 0 holds
    ''' the child's ID (column 0) and row 1 the sex (column 6).
    ''' </summary>
    Private Function GetChildrenArray(ByVal sParentID As String) As System.Array
        Try
            Dim sChildren(,) As String
            Dim i As Integer, iSpot As Integer
            ' There is always one spare empty column at the end. Each match fills it, then grows
            ' the array by one.
            ReDim sChildren(1, 0)
            For i = 0 To gArrPerson.GetUpperBound(1)
                If gArrPerson(10, i) = sParentID Or gArrPerson(11, i) = sParentID Then
                    'this row is a child of sParentID
                    iSpot = sChildren.GetUpperBound(1)
                    sChildren(0, iSpot) = gArrPerson(0, i)
                    sChildren(1, iSpot) = gArrPerson(6, i)
                    iSpot = iSpot + 1
                    ReDim Preserve sChildren(1, iSpot)
                End If
            Next i
            ' Drops the spare column. Two matches leave upper bound 2, which is trimmed to 1. With
            ' no matches it is trimmed to -1, an empty array whose GetUpperBound(1) of -1 keeps
            ' the callers' loops from running.
            iSpot = iSpot - 1
            ReDim Preserve sChildren(1, iSpot)
            GetChildrenArray = sChildren

        Catch myerror As Exception
            MsgBox(Err.Description)
            GetChildrenArray = Nothing
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Builds a 4 by n table of the focal person's relatives. Row 0 is the ID, row 1 the line
    ''' distance, row 2 the generation code (negative for ancestors, positive for descendants) and
    ''' row 3 the sex. Column 0 is always the focal person. On error it returns Nothing after a
    ''' message box.
    ''' </summary>
    Public Function CreateKinshipArray() As System.Array
        'often the "third-to-last character is an indication of gender.
        '(This must be extracted from the fullpath of the image if the user
        '  is allowed to choose images from any directory. If the user has
        '  to use .\persondetails then the 3rd to last char can be used.
        'so we consider a person ID to be variablename_xxyyyzz.gif
        'where xx is the gender and yyy is the sequence of that person
        'within the siblings
        Try
            ' The numbers are stored as text, so the comparisons and arithmetic below rely on
            ' implicit conversion.
            Dim sPedigreeArray(,) As String
            Dim bCheckMore As Boolean
            Dim iRowNoArrayB As Integer, iRowNoArrayC As Integer
            Const iFromIDCol As Integer = 0, iToIDCol As Integer = 1, iGenCodeCol As Integer = 2
            Const iRel2MeCol As Integer = 3
            Dim iMaxPeopleNum As Integer, iMaxGenCode As Integer, iMinGenCode As Integer
            Dim iWorkingGen As Integer, iLastMinGenCode As Integer
            Dim iParentNumber As Integer, bChildFound As Boolean
            Dim iChildNumber As Integer, iMaxGenerationNum As Integer
            Dim iPersonNumber As Integer, iRowArrayChildren As System.Array
            Dim iRowArrayParents As System.Array, iColumnNumber As Integer
            ' People run along the second dimension because ReDim Preserve can only resize the
            ' last one.
            ReDim sPedigreeArray(3, 0)
            iColumnNumber = 0
            bCheckMore = True
            iMaxPeopleNum = 2000 'need limits see below
            iMaxGenCode = 3 'so we do not get to all ancestors in case that would be a huge number
            iMinGenCode = 10 'never more than 10 generations into the future (children)
            'we have to set the above to a limit because there is no limit on the 
            'number of succesive generations from the initial person
            'because this will be a very big array
            'the actual kinship table would refer to codes in top row
            'and store the distances in the column underneath
            'we are going to auto generate this array by first creating the row of ancestor codes
            'then in the column under each parent we are going to list the children, if any
            'and in each column of the children, we list the spouses, if any
            'initialize our array with the focal person
            'first column stores the focal person - the top row is the codes (ID)
            'and the second row is the code distances from the focal person and
            'notice that for ancestors the code is negative and for children the
            'code is positive.
            'populate for Focal Person
            sPedigreeArray(iFromIDCol, iColumnNumber) = gArrPerson(0, giFocalRow)
            sPedigreeArray(iToIDCol, iColumnNumber) = 0  'he is related to himself at a 0 distance
            sPedigreeArray(iGenCodeCol, iColumnNumber) = 0 'FP has a 0 distance from himself
            sPedigreeArray(iRel2MeCol, iColumnNumber) = gArrPerson(6, giFocalRow)
            iWorkingGen = 0
            ' Each pass takes the people at the current lowest generation and appends their
            ' parents one generation lower, with line distance 0.
            While bCheckMore = True
                iColumnNumber = sPedigreeArray.GetUpperBound(1)
                iLastMinGenCode = iWorkingGen
                For iRowNoArrayB = 0 To iColumnNumber
                    'if iGenCode= iLastMinGenCode Then get that person's parents
                    'and add them to the array with the proper working gencode
                    ' in several generations we add more than 1 column - but we bear in mind
                    ' that there is usually not complete information on every individual
                    If sPedigreeArray(iGenCodeCol, iRowNoArrayB) = iLastMinGenCode Then
                        iRowArrayParents = GetParentArray(sPedigreeArray(iFromIDCol, iRowNoArrayB))
                        For iParentNumber = 0 To iRowArrayParents.GetUpperBound(0)
                            If iRowArrayParents(iParentNumber) <> "" Then
                                iColumnNumber = sPedigreeArray.GetUpperBound(1) + 1
                                ReDim Preserve sPedigreeArray(3, iColumnNumber)
                                sPedigreeArray(iFromIDCol, iColumnNumber) = iRowArrayParents(iParentNumber)
                                sPedigreeArray(iToIDCol, iColumnNumber) = 0
                                sPedigreeArray(iGenCodeCol, iColumnNumber) = iLastMinGenCode - 1
                                ' This depends on GetParentArray returning column 10 first and
                                ' column 11 second.
                                If iParentNumber = 0 Then
                                    sPedigreeArray(iRel2MeCol, iColumnNumber) = "M"
                                Else : sPedigreeArray(iRel2MeCol, iColumnNumber) = "F"
                                End If
                            End If 'check to make sure dad/mom does not = ""
                        Next iParentNumber
                    End If
                Next iRowNoArrayB
                iColumnNumber = sPedigreeArray.GetUpperBound(1)
                For iRowNoArrayB = 0 To iColumnNumber
                    ' Finds the new lowest generation so the next pass climbs from there.
                    If sPedigreeArray(iGenCodeCol, iRowNoArrayB) < iLastMinGenCode Then iLastMinGenCode = sPedigreeArray(iGenCodeCol, iRowNoArrayB)
                Next iRowNoArrayB
                'if no additional parents were found then stop,
                'otherwise move the working gen to the new lowest gen code
                If iLastMinGenCode = iWorkingGen Then
                    bCheckMore = False
                Else
                    iWorkingGen = iLastMinGenCode
                End If
                ' Generation codes only fall here, so only the lower bound matters. The pass that
                ' adds generation -4 stops the loop, which means ancestors go no further than
                ' great-great-grandparents. The 2000 limit is checked once per pass, so the last
                ' pass may exceed it.
                If iLastMinGenCode > iMaxGenCode Or iLastMinGenCode < -iMaxGenCode Or _
                                    iColumnNumber > iMaxPeopleNum Then bCheckMore = False
            End While
            bCheckMore = True
            'we already added all ancestors - now start adding successive
            'generations of children - spouses may not exist or there may be the case where
            'somebody appears both as a child of an ancestor and as a spouse.
            'An example of the latter is in a long ancestor line, an ancestor marries
            'his grandaughter.

            While bCheckMore
                ' Each pass gives every column present at its start the chance to add children not
                ' yet listed. The loop ends when a pass adds nobody or the table passes 2000
                ' columns.
                iColumnNumber = sPedigreeArray.GetUpperBound(1)
                iMaxGenerationNum = iColumnNumber
                For iPersonNumber = 0 To iColumnNumber
                    'this is a new child maybe that someone married and they already are in the array after
                    'all the ancestors were added even though they did not 'belong' there
                    iRowArrayChildren = GetChildrenArray(sPedigreeArray(iFromIDCol, iPersonNumber))
                    For iChildNumber = 0 To iRowArrayChildren.GetUpperBound(1)
                        bChildFound = False
                        ' This bound is read again for each child, so it includes columns appended
                        ' earlier in this pass. That keeps a child of two listed parents, and the
                        ' focal person as a child of their own parents, from being added twice.
                        For iRowNoArrayC = 0 To iColumnNumber
                            'this child may already be in the array so
                            'look to see if the child is there -
                            'then if not, add him
                            If iRowArrayChildren(0, iChildNumber) = sPedigreeArray(iFromIDCol, iRowNoArrayC) Then
                                bChildFound = True
                                Exit For
                            End If
                        Next iRowNoArrayC
                        If bChildFound = False Then
                            'only add the child if he is not already in the array
                            iColumnNumber = iColumnNumber + 1
                            'make the array bigger
                            ReDim Preserve sPedigreeArray(3, iColumnNumber)
                            sPedigreeArray(iFromIDCol, iColumnNumber) = iRowArrayChildren(0, iChildNumber)
                            ' A line distance of 0 marks the direct line. A child of an ancestor
                            ' starts a side line, and a child of the focal person or a descendant
                            ' stays on the direct line.
                            If sPedigreeArray(iToIDCol, iPersonNumber) = 0 Then ' iPersonNumber is the parent
                                If sPedigreeArray(iGenCodeCol, iPersonNumber) < 0 Then
                                    'if the parent is an ancestor of FP this is a
                                    'sibling, aunt, uncle, etc. of an ancestor line
                                    'these are denoted as -2*(-1), -2*(-2) etc the opposite generation
                                    sPedigreeArray(iToIDCol, iColumnNumber) = -(2 * sPedigreeArray(iGenCodeCol, iPersonNumber))
                                Else
                                    'if the parent is FP or a descendant of FP this is a
                                    'child, grandchild, etc.
                                    sPedigreeArray(iToIDCol, iColumnNumber) = sPedigreeArray(iToIDCol, iPersonNumber)
                                End If
                            Else ' iPersonNumber is the child or niece/nephew, etc. (a sibling of an ancestor)
                                'person's relationship code is carried over from the parent
                                sPedigreeArray(iToIDCol, iColumnNumber) = sPedigreeArray(iToIDCol, iPersonNumber)
                            End If
                            'now add the gen code to the array
                            sPedigreeArray(iGenCodeCol, iColumnNumber) = sPedigreeArray(iGenCodeCol, iPersonNumber) + 1
                            sPedigreeArray(iRel2MeCol, iColumnNumber) = iRowArrayChildren(1, iChildNumber)  'rel2me is the sex for the child
                        End If 'check to see whether child is already in the array
                    Next iChildNumber
                    ' This only stops the scan of this pass; the check below ends the loop.
                    If iColumnNumber > iMaxPeopleNum Then Exit For 'no more successive generations
                Next iPersonNumber
                ' The loop continues only when this pass appended at least one column.
                If iColumnNumber > iMaxGenerationNum Then
                Else : bCheckMore = False
                End If
                If iColumnNumber > iMaxPeopleNum Then bCheckMore = False
            End While
            'the first row is the person IDs, the second row the line distance,
            'the third row the generation code and the fourth row the sex
            Return sPedigreeArray
        Catch myerror As Exception
            MsgBox(Err.Description)
            CreateKinshipArray = Nothing
        End Try
    End Function
End Module
