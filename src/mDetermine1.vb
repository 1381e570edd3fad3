''' <summary>
''' Scores five dice for the combinations of a dice game. Each function takes the five dice as
''' strings, with an empty string meaning an unset die. It returns a fixed base plus the sum of the
''' dice that form the combination, or 0 when the combination is absent. The grouping functions sort
''' the dice, first die first, into slot variables by comparing each die with the values already
''' seen, and the final checks read only those slots. The functions share no state and can be called
''' in any order. A runtime error, such as CInt on non-numeric text, shows a message box and yields
''' 0.
''' </summary>
Module mDetermine1

    ''' <summary>
    ''' Scores two pairs of different values. Dice are grouped by value into three slot pairs:
    ''' str1/str2, str3/str4 and str5/str6. The first slot of each holds the first die of a new
    ''' value, and the second is set when a later die repeats it. Example: 3,3,5,5,1 gives
    ''' str1=str2=3, str3=str4=5 and str5=1, and returns 20+6+10=36.
    ''' </summary>
    Public Function ScoreDvaPara(ByVal l1 As String, ByVal l2 As String, ByVal l3 As String, ByVal l4 As String, ByVal l5 As String) As Integer

        On Error GoTo ErrorHandler_initialization

        Dim intScore As Integer = 0
        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim str3 As String = ""
        Dim str4 As String = ""
        Dim str5 As String = ""
        Dim str6 As String = ""

        If l1 <> "" Then str1 = l1
        ' A repeat of the first die fills str2; otherwise the second die opens the next value in
        ' str3. str1 is still empty here only when the first die was empty.
        If l2 <> "" Then
            If l2 = str1 Then
                str2 = l2
            ElseIf str1 = "" Then
                str1 = l2
            Else
                str3 = l2
            End If
        End If
        ' Later dice first try to join a value already open and then open the next free value
        ' slot. A repeat overwrites the pair slot with the same value, so a triple counts as one
        ' pair: 2,2,2,4,4 returns 20+4+8=32.
        If l3 <> "" Then
            If l3 = str1 Then
                str2 = l3
            ElseIf l3 = str3 Then
                str4 = l3
            ElseIf str1 = "" Then
                str1 = l3
            ElseIf str3 = "" Then
                str3 = l3
            Else
                str5 = l3
            End If
        End If
        ' With no Else, a fourth new value is dropped once three values are open; by then only one
        ' die remains, so at most one pair is possible anyway.
        If l4 <> "" Then
            If l4 = str1 Then
                str2 = l4
            ElseIf l4 = str3 Then
                str4 = l4
            ElseIf l4 = str5 Then
                str6 = l4
            ElseIf str1 = "" Then
                str1 = l4
            ElseIf str3 = "" Then
                str3 = l4
            ElseIf str5 = "" Then
                str5 = l4
            End If
        End If
        If l5 <> "" Then
            If l5 = str1 Then
                str2 = l5
            ElseIf l5 = str3 Then
                str4 = l5
            ElseIf l5 = str5 Then
                str6 = l5
            ElseIf str1 = "" Then
                str1 = l5
            ElseIf str3 = "" Then
                str3 = l5
            ElseIf str5 = "" Then
                str5 = l5
            End If
        End If
        ' Each pair needs both of its slots filled and a value different from the other pair. str1
        ' with str3 is tried before str1 with str5, then str3 with str5 below. The score is 20
        ' plus the four dice of the two pairs.
        If str1 <> "" And str2 <> "" Then
            If str1 = str2 Then
                If str3 <> "" And str4 <> "" Then
                    If str3 = str4 And str3 <> str1 Then
                        Return 20 + CInt(str1) * 2 + CInt(str3) * 2
                    End If
                End If
                If str5 <> "" And str6 <> "" Then
                    If str5 = str6 And str5 <> str1 Then
                        Return 20 + CInt(str1) * 2 + CInt(str5) * 2
                    End If
                End If
            End If
        End If
        If str3 <> "" And str4 <> "" Then
            If str3 = str4 Then
                If str5 <> "" And str6 <> "" Then
                    If str5 = str6 And str5 <> str3 Then
                        Return 20 + CInt(str3) * 2 + CInt(str5) * 2
                    End If
                End If
            End If
        End If

        Return intScore
' Reached only through On Error, because every normal path returns earlier; the error text is
' shown and the dice score 0.
ErrorHandler_initialization:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Return 0
    End Function

    ''' <summary>
    ''' Scores three of a kind. The first die's value collects in str1, str2 and str3, and the first
    ''' different value collects in str4, str5 and str6. A fourth matching die overwrites the third
    ''' slot, so four of a kind still scores three dice: 6,6,6,6,2 returns 30+18=48.
    ''' </summary>
    Public Function ScoreTriling(ByVal l1 As String, ByVal l2 As String, ByVal l3 As String, ByVal l4 As String, ByVal l5 As String) As Integer
        On Error GoTo ErrorHandler_initialization

        Dim intScore As Integer = 0
        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim str3 As String = ""
        Dim str4 As String = ""
        Dim str5 As String = ""
        Dim str6 As String = ""

        If l1 <> "" Then str1 = l1
        If l2 <> "" Then
            If l2 = str1 Then
                str2 = l2
            ElseIf str1 = "" Then
                str1 = l2
            Else
                ' A second die unlike the first opens the second group in str4 directly, so str2
                ' stays free for repeats of the first.
                str4 = l2
            End If
        End If
        If l3 <> "" Then
            If l3 = str1 Then
                If str2 = "" Then
                    str2 = l3
                Else
                    str3 = l3
                End If
            ElseIf l3 = str4 Then
                If str5 = "" Then
                    str5 = l3
                Else
                    str6 = l3
                End If
            ElseIf str1 = "" Then
                str1 = l3
            ElseIf str4 = "" Then
                str4 = l3
            End If
        End If
        ' The fourth die joins a group already started. When it matches a third die that found no
        ' group (the first two dice differ from it and from each other), the two restart the second
        ' group: its single die can no longer make three. The fifth die only joins a group.
        If l4 <> "" Then
            If l4 = str1 Then
                If str2 = "" Then
                    str2 = l4
                Else
                    str3 = l4
                End If
            ElseIf l4 = str4 Then
                If str5 = "" Then
                    str5 = l4
                Else
                    str6 = l4
                End If
            ElseIf l4 = l3 Then
                ' Overwrites the second die's value in str4 and leaves str6 free for the fifth
                ' die. Example: 1,2,3,3,3 drops the first 3, restarts the group here with
                ' str4=str5=3, lets l5 fill str6, and returns 30+9=39.
                str4 = l3
                str5 = l4
            End If
        End If
        If l5 <> "" Then
            If l5 = str1 Then
                If str2 = "" Then
                    str2 = l5
                Else
                    str3 = l5
                End If
            ElseIf l5 = str4 Then
                If str5 = "" Then
                    str5 = l5
                Else
                    str6 = l5
                End If
            End If
        End If
        ' Each group needs all three slots filled with one value. The score is 30 plus the three
        ' matching dice: 4,2,4,1,4 fills str1 to str3 with 4 and returns 42.
        If str1 <> "" And str2 <> "" And str3 <> "" Then
            If str1 = str2 And str2 = str3 Then
                Return 30 + CInt(str1) * 3
            End If
        End If
        If str4 <> "" And str5 <> "" And str6 <> "" Then
            If str4 = str5 And str5 = str6 Then
                Return 30 + CInt(str4) * 3
            End If
        End If

        Return intScore
ErrorHandler_initialization:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Return 0
    End Function

    ''' <summary>
    ''' Scores a straight. It records which faces from 1 to 6 appear among the dice and accepts 1 to
    ''' 5 or 2 to 6. The score is 60, 50 or 40 when iBrBacanja is 1, 2 or 3, and 0 for any other
    ''' value.
    ''' </summary>
    Public Function ScoreKenta(ByVal iBrBacanja As String, ByVal l1 As String, ByVal l2 As String, ByVal l3 As String, ByVal l4 As String, ByVal l5 As String) As Integer


        On Error GoTo ErrorHandler_initialization

        Dim flReturn As Boolean
        Dim intBroj_Bacanja As Integer
        Dim flNumber_1 As Boolean = False
        Dim flNumber_2 As Boolean = False
        Dim flNumber_3 As Boolean = False
        Dim flNumber_4 As Boolean = False
        Dim flNumber_5 As Boolean = False
        Dim flNumber_6 As Boolean = False
        Dim intScore As Integer = 0

        flReturn = False
        ' The conversion runs before any die is read, so a non-numeric iBrBacanja goes straight to
        ' the error handler.
        intBroj_Bacanja = CInt(iBrBacanja)
        ' Each die sets the flag for its face. Text other than "1" to "6", including an empty
        ' string, matches no Case and sets nothing, and a duplicate only sets the same flag again.
        Select Case l1
            Case "1"
                flNumber_1 = True
            Case "2"
                flNumber_2 = True
            Case "3"
                flNumber_3 = True
            Case "4"
                flNumber_4 = True
            Case "5"
                flNumber_5 = True
            Case "6"
                flNumber_6 = True
        End Select
        Select Case l2
            Case "1"
                flNumber_1 = True
            Case "2"
                flNumber_2 = True
            Case "3"
                flNumber_3 = True
            Case "4"
                flNumber_4 = True
            Case "5"
                flNumber_5 = True
            Case "6"
                flNumber_6 = True
        End Select
        Select Case l3
            Case "1"
                flNumber_1 = True
            Case "2"
                flNumber_2 = True
            Case "3"
                flNumber_3 = True
            Case "4"
                flNumber_4 = True
            Case "5"
                flNumber_5 = True
            Case "6"
                flNumber_6 = True
        End Select
        Select Case l4
            Case "1"
                flNumber_1 = True
            Case "2"
                flNumber_2 = True
            Case "3"
                flNumber_3 = True
            Case "4"
                flNumber_4 = True
            Case "5"
                flNumber_5 = True
            Case "6"
                flNumber_6 = True
        End Select
        Select Case l5
            Case "1"
                flNumber_1 = True
            Case "2"
                flNumber_2 = True
            Case "3"
                flNumber_3 = True
            Case "4"
                flNumber_4 = True
            Case "5"
                flNumber_5 = True
            Case "6"
                flNumber_6 = True
        End Select
        ' Five required faces from five dice means every die differs. Example: 3,1,4,5,2 with
        ' iBrBacanja "2" returns 50.
        If flNumber_1 And flNumber_2 And flNumber_3 And flNumber_4 And flNumber_5 = True Then
            flReturn = True
        ElseIf flNumber_2 And flNumber_3 And flNumber_4 And flNumber_5 And flNumber_6 Then
            flReturn = True
        End If
        If flReturn = True Then
            ' Case Else also catches 0, negative values and values above 3, so a straight then
            ' scores 0.
            Select Case intBroj_Bacanja
                Case 1
                    Return (60)
                Case 2
                    Return (50)
                Case 3
                    Return (40)
                Case Else
                    Return (0)
            End Select
        End If

        Return intScore
ErrorHandler_initialization:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Return 0
    End Function

    ''' <summary>
    ''' Scores a full house. str1 holds the first die, with str2 and str3 for its repeats, and str4
    ''' holds the first value unlike it, with str5 and str6 for its repeats. Once both values are
    ''' open, a die matching neither is dropped; such a die already rules out a full house.
    ''' </summary>
    Public Function ScoreFul(ByVal l1 As String, ByVal l2 As String, ByVal l3 As String, ByVal l4 As String, ByVal l5 As String) As Integer
        On Error GoTo ErrorHandler_initialization

        Dim intScore As Integer = 0
        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim str3 As String = ""
        Dim str4 As String = ""
        Dim str5 As String = ""
        Dim str6 As String = ""

        If l1 <> "" Then str1 = l1
        If l2 <> "" Then
            If l2 = str1 Then
                str2 = l2
            Else
                str4 = l2
            End If
        End If
        If l3 <> "" Then
            If l3 = str1 Then
                If str2 = "" Then
                    str2 = l3
                Else
                    str3 = l3
                End If
            ElseIf l3 = str4 Then
                If str5 = "" Then
                    str5 = l3
                Else
                    str6 = l3
                End If
            ElseIf str4 = "" Then
                str4 = l3
            End If
        End If
        If l4 <> "" Then
            If l4 = str1 Then
                If str2 = "" Then
                    str2 = l4
                Else
                    str3 = l4
                End If
            ElseIf l4 = str4 Then
                If str5 = "" Then
                    str5 = l4
                Else
                    str6 = l4
                End If
            ElseIf str4 = "" Then
                str4 = l4
            End If
        End If
        If l5 <> "" Then
            If l5 = str1 Then
                If str2 = "" Then
                    str2 = l5
                Else
                    str3 = l5
                End If
            ElseIf l5 = str4 Then
                If str5 = "" Then
                    str5 = l5
                Else
                    str6 = l5
                End If
            End If
        End If
        ' This check takes three of the first value and two of the second: 2,5,2,5,2 returns
        ' 60+6+10=76. The next check takes two of the first and three of the second: 2,5,5,2,5
        ' returns 60+4+15=79.
        If str1 <> "" And str2 <> "" And str3 <> "" And str4 <> "" And str5 <> "" Then
            If str1 = str2 And str2 = str3 And str4 = str5 And str1 <> str4 Then
                Return 60 + CInt(str1) * 3 + CInt(str4) * 2
            End If
        End If
        If str1 <> "" And str2 <> "" And str4 <> "" And str5 <> "" And str6 <> "" Then
            If str1 = str2 And str4 = str5 And str5 = str6 And str1 <> str4 Then
                Return 60 + CInt(str1) * 2 + CInt(str4) * 3
            End If
        End If

        ' Four of a kind overwrites str3 and leaves at most one die for str4, so it returns 0, as
        ' five equal dice do.
        Return intScore
ErrorHandler_initialization:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Return 0
    End Function

    ''' <summary>
    ''' Scores four of a kind with two four-slot groups: str1 to str4 for the first die's value, and
    ''' str5 to str8 for the second die's value when it differs. Any four of five dice include the
    ''' first or the second die, so these two groups cover every four of a kind. A die matching
    ''' neither group is dropped, and a fifth match finds its slots full and is ignored, so five
    ''' equal dice score four.
    ''' </summary>
    Public Function ScoreKare(ByVal l1 As String, ByVal l2 As String, ByVal l3 As String, ByVal l4 As String, ByVal l5 As String) As Integer
        On Error GoTo ErrorHandler_initialization

        Dim intScore As Integer = 0
        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim str3 As String = ""
        Dim str4 As String = ""
        Dim str5 As String = ""
        Dim str6 As String = ""
        Dim str7 As String = ""
        Dim str8 As String = ""

        If l1 <> "" Then str1 = l1
        If l2 <> "" Then
            If l2 = str1 Then
                str2 = l2
            Else
                str5 = l2
            End If
        End If
        If l3 <> "" Then
            If l3 = str1 Then
                If str2 = "" Then
                    str2 = l3
                ElseIf str3 = "" Then
                    str3 = l3
                ElseIf str4 = "" Then
                    str4 = l3
                End If
            ElseIf l3 = str5 Then
                If str6 = "" Then
                    str6 = l3
                ElseIf str7 = "" Then
                    str7 = l3
                ElseIf str8 = "" Then
                    str8 = l3
                End If
            End If
        End If
        If l4 <> "" Then
            If l4 = str1 Then
                If str2 = "" Then
                    str2 = l4
                ElseIf str3 = "" Then
                    str3 = l4
                ElseIf str4 = "" Then
                    str4 = l4
                End If
            ElseIf l4 = str5 Then
                If str6 = "" Then
                    str6 = l4
                ElseIf str7 = "" Then
                    str7 = l4
                ElseIf str8 = "" Then
                    str8 = l4
                End If
            End If
        End If
        If l5 <> "" Then
            If l5 = str1 Then
                If str2 = "" Then
                    str2 = l5
                ElseIf str3 = "" Then
                    str3 = l5
                ElseIf str4 = "" Then
                    str4 = l5
                End If
            ElseIf l5 = str5 Then
                If str6 = "" Then
                    str6 = l5
                ElseIf str7 = "" Then
                    str7 = l5
                ElseIf str8 = "" Then
                    str8 = l5
                End If
            End If
        End If
        ' The second group is read only when the first group's slots are not all filled. Example:
        ' 3,6,6,6,6 leaves str2 empty, so str5 to str8 give 70+24=94.
        If str1 <> "" And str2 <> "" And str3 <> "" And str4 <> "" Then
            If str1 = str2 And str2 = str3 And str3 = str4 Then
                Return 70 + CInt(str1) * 4
            End If
        ElseIf str5 <> "" And str6 <> "" And str7 <> "" And str8 <> "" Then
            If str5 = str6 And str6 = str7 And str7 = str8 Then
                Return 70 + CInt(str5) * 4
            End If
        End If

        Return intScore
ErrorHandler_initialization:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Return 0
    End Function

    ''' <summary>
    ''' Scores five equal, non-empty dice as 80 plus five times the face, so five 5s return 105; any
    ''' empty or differing die gives 0.
    ''' </summary>
    Public Function ScoreYamb(ByVal l1 As String, ByVal l2 As String, ByVal l3 As String, ByVal l4 As String, ByVal l5 As String) As Integer
        On Error GoTo ErrorHandler_initialization

        Dim intScore As Integer = 0

        If l1 <> "" And l2 <> "" And l3 <> "" And l4 <> "" And l5 <> "" Then
            If l1 = l2 And l2 = l3 And l3 = l4 And l4 = l5 And l1 <> "" Then
                Return 80 + CInt(l1) * 5
            End If
        End If

        Return intScore
ErrorHandler_initialization:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Return 0
    End Function

End Module
