' Classifies a five-card hand, passed as five integers, into poker hand types. In the encoding, 0
' is a wild card and 1–52 fall into four suit blocks of 13, with 1 as Ace and 13 as King within a
' block. Most checks first fold each card to a rank from 1 to 13 in a sorted local copy, then
' compare neighbouring positions. When a 0 is present it sorts to index 0, so the wild-card tests
' look only at indices 1–4 and accept patterns that the wild card can complete. ScoreStraightFlush
' is built from ScoreFlush and ScoreStraight, and no function writes to the caller's array.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "winning hands functions"

    ' Royal Flush scoring
    Private Function ScoreRoyalFlush(ByVal DealArray() As Integer) As Boolean
        ' Reads the raw card values by position, not folded ranks, so it relies on DealArray being
        ' sorted ascending. With a wild card, that puts the 0 at index 0 and the other four cards
        ' in ascending order at indices 1–4.
        Dim i As Integer
        Dim RoyalFlushFlag As Boolean

        RoyalFlushFlag = False
        ' With a wild card present, four real cards must be four of Ace, 10, Jack, Queen, King in
        ' one suit, and the wild card fills the fifth.
        If Array.IndexOf(DealArray, 0) > -1 Then ' there is wild card 
            ' The suit offset i * 13 shifts each target value into suit block i. For example, i =
            ' 2 expects 36, 37, 38, 39 at indices 1–4, with the wild card standing in for the Ace
            ' (27).
            For i = 0 To 3
                ' check for a 10 thru K in each suit, the wild card standing for the Ace
                If DealArray.GetValue(1) = 10 + (i * 13) And DealArray.GetValue(2) = 11 + (i * 13) And DealArray.GetValue(3) = 12 + (i * 13) And DealArray.GetValue(4) = 13 + (i * 13) Then
                    ' Setting the counter to 4 makes Next step it to 5, so the loop ends as soon
                    ' as a suit matches.
                    i = 4
                    RoyalFlushFlag = True
                End If
            Next

            ' Each later block runs only if nothing has matched yet and leaves out a different
            ' card in turn: the 10 here, then the Jack, Queen and King. Ace (1 + i * 13) sorts
            ' lowest, so it sits at index 1 in these patterns.
            If RoyalFlushFlag = False Then
                For i = 0 To 3
                    If DealArray.GetValue(1) = 1 + (i * 13) And DealArray.GetValue(2) = 11 + (i * 13) And DealArray.GetValue(3) = 12 + (i * 13) And DealArray.GetValue(4) = 13 + (i * 13) Then
                        i = 4
                        RoyalFlushFlag = True
                    End If
                Next
            End If

            ' Jack missing: Ace, 10, Queen, King of one suit plus the wild card.
            If RoyalFlushFlag = False Then
                For i = 0 To 3
                    If DealArray.GetValue(1) = 1 + (i * 13) And DealArray.GetValue(2) = 10 + (i * 13) And DealArray.GetValue(3) = 12 + (i * 13) And DealArray.GetValue(4) = 13 + (i * 13) Then
                        i = 4
                        RoyalFlushFlag = True
                    End If
                Next
            End If

            ' Queen missing: Ace, 10, Jack, King of one suit plus the wild card.
            If RoyalFlushFlag = False Then
                For i = 0 To 3
                    If DealArray.GetValue(1) = 1 + (i * 13) And DealArray.GetValue(2) = 10 + (i * 13) And DealArray.GetValue(3) = 11 + (i * 13) And DealArray.GetValue(4) = 13 + (i * 13) Then
                        i = 4
                        RoyalFlushFlag = True
                    End If
                Next
            End If

            ' King missing: Ace, 10, Jack, Queen of one suit plus the wild card.
            If RoyalFlushFlag = False Then
                For i = 0 To 3
                    If DealArray.GetValue(1) = 1 + (i * 13) And DealArray.GetValue(2) = 10 + (i * 13) And DealArray.GetValue(3) = 11 + (i * 13) And DealArray.GetValue(4) = 12 + (i * 13) Then
                        i = 4
                        RoyalFlushFlag = True
                    End If
                Next
            End If
        Else
            ' Without a wild card, all five positions must hold Ace, 10, Jack, Queen, King of one
            ' suit in that order, e.g. 27, 36, 37, 38, 39 for i = 2.
            For i = 0 To 3
                If DealArray.GetValue(0) = 1 + (i * 13) And DealArray.GetValue(1) = 10 + (i * 13) And DealArray.GetValue(2) = 11 + (i * 13) And DealArray.GetValue(3) = 12 + (i * 13) And DealArray.GetValue(4) = 13 + (i * 13) Then
                    i = 4
                    RoyalFlushFlag = True
                End If
            Next
        End If

        Return RoyalFlushFlag
    End Function

    ' Straight Flush scoring
    Private Function ScoreStraightFlush(ByVal DealArray() As Integer) As Boolean
        Dim StraightFlushFlag As Boolean

        StraightFlushFlag = False
        ' AndAlso skips the straight test when the cards are not all one suit. A wild card counts
        ' toward both tests because each helper handles it on its own.
        If (ScoreFlush(DealArray) = True) AndAlso (ScoreStraight(DealArray) = True) Then StraightFlushFlag = True
        Return StraightFlushFlag
    End Function

    ' Four o A Kind(4 of A Kind) scoring
    Private Function ScoreFourofaKind(ByVal DealArray() As Integer) As Boolean
        Dim i As Integer
        Dim FourOfaKindFlag As Boolean
        ' Holds each card folded to its rank (0 for the wild card), so suits no longer matter once
        ' it is sorted.
        Dim OrderedDealArray(4) As Integer

        FourOfaKindFlag = False
        ' Subtracting the suit block's base gives a rank from 1 to 13. For example, 44 becomes 5,
        ' 31 becomes 5, and 26 becomes 13, while 0 matches no branch and stays 0.
        For i = 0 To 4
            If DealArray.GetValue(i) > 39 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 39, i)
            ElseIf DealArray.GetValue(i) > 26 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 26, i)
            ElseIf DealArray.GetValue(i) > 13 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 13, i)
            Else
                OrderedDealArray.SetValue(DealArray.GetValue(i), i)
            End If
        Next

        ' Sorting puts equal ranks next to each other and any wild 0 at index 0, so a set of equal
        ' cards is always a run of adjacent positions.
        Array.Sort(OrderedDealArray)

        If Array.IndexOf(DealArray, 0) > -1 Then ' there is a wild card
            ' The four real ranks sit at indices 1–4, so three equal ranks must fill 1–3 or 2–4,
            ' and the wild card makes the fourth. Four equal real ranks also pass.
            If OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(2) AndAlso OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(3) Then
                FourOfaKindFlag = True
            ElseIf OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(3) AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(4) Then
                FourOfaKindFlag = True
            Else
                FourOfaKindFlag = False
            End If
        Else
            ' Without a wild card, the odd card sorts either below the four (indices 1–4 equal) or
            ' above them (indices 0–3 equal). For example, ranks 3, 9, 9, 9, 9 match the first
            ' test.
            If OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(2) AndAlso OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(3) AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(4) Then
                FourOfaKindFlag = True
            ElseIf OrderedDealArray.GetValue(0) = OrderedDealArray.GetValue(1) AndAlso OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(2) AndAlso OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(3) Then
                FourOfaKindFlag = True
            Else
                FourOfaKindFlag = False
            End If
        End If

        Return FourOfaKindFlag
    End Function

    ' Full house scoring
    Private Function ScoreFullHouse(ByVal DealArray() As Integer) As Boolean
        Dim i As Integer
        Dim FullHouseFlag As Boolean
        Dim OrderedDealArray(4) As Integer

        FullHouseFlag = False
        For i = 0 To 4
            If DealArray.GetValue(i) > 39 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 39, i)
            ElseIf DealArray.GetValue(i) > 26 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 26, i)
            ElseIf DealArray.GetValue(i) > 13 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 13, i)
            Else
                OrderedDealArray.SetValue(DealArray.GetValue(i), i)
            End If
        Next

        Array.Sort(OrderedDealArray)

        ' With a wild card, the four real ranks can form two pairs (the wild card lifts one pair
        ' to three) or hold three equal ranks (the wild card pairs the remaining card or makes a
        ' fourth).
        If Array.IndexOf(DealArray, 0) > -1 Then ' there is a wild card
            If OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(2) AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(4) Then
                FullHouseFlag = True
            ElseIf OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(2) AndAlso OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(3) Then
                FullHouseFlag = True
            ElseIf OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(3) AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(4) Then
                FullHouseFlag = True
            Else
                FullHouseFlag = False
            End If
        Else
            ' Without a wild card, the sorted ranks must be a pair then a triple, e.g. 4, 4, 11,
            ' 11, 11, or a triple then a pair. A hand with four equal ranks also satisfies one of
            ' these tests.
            If OrderedDealArray.GetValue(0) = OrderedDealArray.GetValue(1) AndAlso OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(3) AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(4) Then
                FullHouseFlag = True
            ElseIf OrderedDealArray.GetValue(0) = OrderedDealArray.GetValue(1) AndAlso OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(2) AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(4) Then
                FullHouseFlag = True
            Else
                FullHouseFlag = False
            End If
        End If

        Return FullHouseFlag
    End Function

    ' Flush scoring
    Private Function ScoreFlush(ByVal DealArray() As Integer) As Boolean
        Dim i As Integer
        Dim FlushFlag As Boolean

        FlushFlag = False

        ' Suit block i covers values from i * 13 + 1 to (i + 1) * 13, e.g. 14 to 26 for i = 1.
        ' With a wild card, only indices 1–4 are tested, which assumes the 0 is at index 0.
        If Array.IndexOf(DealArray, 0) > -1 Then ' there is a wild card
            For i = 0 To 3
                If DealArray.GetValue(1) > (i * 13) And DealArray.GetValue(1) <= ((i + 1) * 13) Then
                    If DealArray.GetValue(2) > (i * 13) And DealArray.GetValue(2) <= ((i + 1) * 13) Then
                        If DealArray.GetValue(3) > (i * 13) And DealArray.GetValue(3) <= ((i + 1) * 13) Then
                            If DealArray.GetValue(4) > (i * 13) And DealArray.GetValue(4) <= ((i + 1) * 13) Then
                                i = 4
                                FlushFlag = True
                            End If
                        End If
                    End If
                End If
            Next
        Else
            ' Without a wild card, all five values must fall in the same block. The nested Ifs
            ' stop checking a suit at its first card outside the range.
            For i = 0 To 3
                If DealArray.GetValue(0) > (i * 13) And DealArray.GetValue(0) <= ((i + 1) * 13) Then
                    If DealArray.GetValue(1) > (i * 13) And DealArray.GetValue(1) <= ((i + 1) * 13) Then
                        If DealArray.GetValue(2) > (i * 13) And DealArray.GetValue(2) <= ((i + 1) * 13) Then
                            If DealArray.GetValue(3) > (i * 13) And DealArray.GetValue(3) <= ((i + 1) * 13) Then
                                If DealArray.GetValue(4) > (i * 13) And DealArray.GetValue(4) <= ((i + 1) * 13) Then
                                    i = 4
                                    FlushFlag = True
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

        Return FlushFlag
    End Function

    ' Straight scoring
    Private Function ScoreStraight(ByVal DealArray() As Integer) As Boolean
        Dim i As Integer
        Dim OrderedDealArray(4) As Integer
        Dim StraightFlag As Boolean

        StraightFlag = False

        ' Folds to ranks as in the other checks, so suits are ignored and Ace is 1 until the
        ' Ace-high retry below.
        For i = 0 To 4
            If DealArray.GetValue(i) > 39 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 39, i)
            ElseIf DealArray.GetValue(i) > 26 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 26, i)
            ElseIf DealArray.GetValue(i) > 13 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 13, i)
            Else
                OrderedDealArray.SetValue(DealArray.GetValue(i), i)
            End If
        Next

        Array.Sort(OrderedDealArray)

        ' Looks for the wild card in the folded copy, which works because 0 folds to 0.
        If Array.IndexOf(OrderedDealArray, 0) > -1 Then ' there is a wild card 
            ' The wild card can extend a run of four consecutive ranks at either end, or fill a
            ' single gap of 2 at one of three places. For example, ranks 5, 6, 8, 9 match the
            ' third gap pattern, with the wild card as 7.
            If OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(1) + 1 AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(2) + 1 AndAlso OrderedDealArray.GetValue(4) = OrderedDealArray.GetValue(3) + 1 Then
                StraightFlag = True
            ElseIf OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(1) + 2 AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(2) + 1 AndAlso OrderedDealArray.GetValue(4) = OrderedDealArray.GetValue(3) + 1 Then
                StraightFlag = True
            ElseIf OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(1) + 1 AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(2) + 2 AndAlso OrderedDealArray.GetValue(4) = OrderedDealArray.GetValue(3) + 1 Then
                StraightFlag = True
            ElseIf OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(1) + 1 AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(2) + 1 AndAlso OrderedDealArray.GetValue(4) = OrderedDealArray.GetValue(3) + 2 Then
                StraightFlag = True
            Else
                StraightFlag = False
            End If

            ' check for "ace" high
            i = Array.IndexOf(OrderedDealArray, 1)

            ' Ace low failed, so the first Ace found is re-ranked as 14 and the hand is re-sorted,
            ' then the same four patterns are tried again. For example, wild, Ace, 10, Queen, King
            ' sorts to 0, 10, 12, 13, 14 and matches the gap-after-index-1 pattern, with the wild
            ' card as Jack.
            If i > -1 And StraightFlag = False Then
                OrderedDealArray.SetValue(14, i)
                Array.Sort(OrderedDealArray)
                If OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(1) + 1 AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(2) + 1 AndAlso OrderedDealArray.GetValue(4) = OrderedDealArray.GetValue(3) + 1 Then
                    StraightFlag = True
                ElseIf OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(1) + 2 AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(2) + 1 AndAlso OrderedDealArray.GetValue(4) = OrderedDealArray.GetValue(3) + 1 Then
                    StraightFlag = True
                ElseIf OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(1) + 1 AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(2) + 2 AndAlso OrderedDealArray.GetValue(4) = OrderedDealArray.GetValue(3) + 1 Then
                    StraightFlag = True
                ElseIf OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(1) + 1 AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(2) + 1 AndAlso OrderedDealArray.GetValue(4) = OrderedDealArray.GetValue(3) + 2 Then
                    StraightFlag = True
                Else
                    StraightFlag = False
                End If
            End If
        Else
            ' Without a wild card, each sorted rank must be exactly one more than the one before
            ' it. Any duplicate rank breaks the run.
            If OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(0) + 1 AndAlso OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(1) + 1 AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(2) + 1 AndAlso OrderedDealArray.GetValue(4) = OrderedDealArray.GetValue(3) + 1 Then
                StraightFlag = True
            Else
                StraightFlag = False
            End If

            ' check for "ace" high
            i = Array.IndexOf(OrderedDealArray, 1)

            ' Ace high without a wild card: Ace, 10, Jack, Queen, King folds to 1, 10, 11, 12, 13,
            ' fails the test above, and becomes 10, 11, 12, 13, 14 after the Ace is re-ranked and
            ' the hand re-sorted.
            If i > -1 And StraightFlag = False Then
                OrderedDealArray.SetValue(14, i)
                Array.Sort(OrderedDealArray)
                If OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(0) + 1 AndAlso OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(1) + 1 AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(2) + 1 AndAlso OrderedDealArray.GetValue(4) = OrderedDealArray.GetValue(3) + 1 Then
                    StraightFlag = True
                Else
                    StraightFlag = False
                End If
            End If
        End If

        Return StraightFlag
    End Function

    ' Three of a kind scoring
    Private Function ScoreThreeofaKind(ByVal DealArray() As Integer) As Boolean
        Dim i As Integer
        Dim ThreeOfaKindFlag As Boolean
        Dim OrderedDealArray(4) As Integer

        ThreeOfaKindFlag = False
        For i = 0 To 4
            If DealArray.GetValue(i) > 39 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 39, i)
            ElseIf DealArray.GetValue(i) > 26 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 26, i)
            ElseIf DealArray.GetValue(i) > 13 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 13, i)
            Else
                OrderedDealArray.SetValue(DealArray.GetValue(i), i)
            End If
        Next

        Array.Sort(OrderedDealArray)

        If Array.IndexOf(DealArray, 0) > -1 Then ' there is a wild card
            ' Any pair among the four real ranks, which sit at indices 1–4 after sorting, becomes
            ' three of a kind with the wild card. Hands holding more than a pair also pass.
            If OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(2) Then
                ThreeOfaKindFlag = True
            ElseIf OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(3) Then
                ThreeOfaKindFlag = True
            ElseIf OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(4) Then
                ThreeOfaKindFlag = True
            Else
                ThreeOfaKindFlag = False
            End If
        Else
            ' Without a wild card, the three equal ranks can start at index 0, 1 or 2 of the
            ' sorted ranks. A hand with four equal ranks also satisfies these tests.
            If OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(2) AndAlso OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(3) Then
                ThreeOfaKindFlag = True
            ElseIf OrderedDealArray.GetValue(0) = OrderedDealArray.GetValue(1) AndAlso OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(2) Then
                ThreeOfaKindFlag = True
            ElseIf OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(3) AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(4) Then
                ThreeOfaKindFlag = True
            Else
                ThreeOfaKindFlag = False
            End If
        End If

        Return ThreeOfaKindFlag
    End Function


    ' Score two pairs
    Private Function ScoreTwoPairs(ByVal DealArray() As Integer) As Boolean
        Dim i As Integer
        Dim TwoPairsFlag As Boolean
        Dim OrderedDealArray(4) As Integer

        TwoPairsFlag = False

        For i = 0 To 4
            If DealArray.GetValue(i) > 39 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 39, i)
            ElseIf DealArray.GetValue(i) > 26 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 26, i)
            ElseIf DealArray.GetValue(i) > 13 Then
                OrderedDealArray.SetValue(DealArray.GetValue(i) - 13, i)
            Else
                OrderedDealArray.SetValue(DealArray.GetValue(i), i)
            End If
        Next

        Array.Sort(OrderedDealArray)
        If Array.IndexOf(DealArray, 0) > -1 Then ' there is a wild card
            ' With a wild card, any one adjacent pair among indices 1–4 is accepted, since the
            ' wild card can pair one of the other cards. Setting i to 4 ends the loop after the
            ' first match.
            For i = 1 To 3
                If OrderedDealArray.GetValue(i) = OrderedDealArray.GetValue(i + 1) Then
                    TwoPairsFlag = True
                    i = 4
                End If
            Next
        Else
            ' Without a wild card, the unpaired rank can sort last, in the middle or first. These
            ' three layouts cover every way two pairs and a single can sort, e.g. 2, 2, 7, 9, 9
            ' matches the second test.
            If OrderedDealArray.GetValue(0) = OrderedDealArray.GetValue(1) AndAlso OrderedDealArray.GetValue(2) = OrderedDealArray.GetValue(3) Then
                TwoPairsFlag = True
            ElseIf OrderedDealArray.GetValue(0) = OrderedDealArray.GetValue(1) AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(4) Then
                TwoPairsFlag = True
            ElseIf OrderedDealArray.GetValue(1) = OrderedDealArray.GetValue(2) AndAlso OrderedDealArray.GetValue(3) = OrderedDealArray.GetValue(4) Then
                TwoPairsFlag = True
            Else
                TwoPairsFlag = False
            End If
        End If
        Return TwoPairsFlag
    End Function

#End Region

End Class
