''' <summary>
''' Looks up sweep widths by target type and visibility level, and gives the multipliers for
''' observer fatigue and weather. VSL writes a pair of widths into SweepWidth(0) and SweepWidth(1).
''' MERSHIP writes only SweepWidth(0), so after a MERSHIP call element 1 still holds whatever VSL or
''' an earlier call left there. Neither lookup clears the array first, so any input outside its
''' ranges silently keeps the previous result. Each factor function returns one multiplier, with 1
''' meaning no change and 0 coming back for input it does not cover. MVWeatherCF splits its targets
''' at 9, the last target MERSHIP covers, and VSLWeatherCF splits its targets at the VSL boundaries
''' 13, 14 and 19.
''' </summary>
Module modMARtables
    ''' <summary>
    ''' Loads the two sweep width values for one target type and visibility into SweepWidth(0) and
    ''' SweepWidth(1). Target runs from 1 to 22 and Vis from 0 to 5. Any other value matches no
    ''' branch, so SweepWidth keeps whatever an earlier lookup left in it. In every row both values
    ''' rise or stay level as Vis goes up, and element 1 is never below element 0.
    ''' </summary>
    Public Sub VSL(ByVal Target As Integer, ByVal Vis As Integer)

        ' Vis 3, 4 and 5 all give the same pair here, 0.3 and 0.6, so this target gains nothing
        ' past Vis 3.
        If Target = 1 Then

            ' The Select has no Case Else, so a Vis outside 0 to 5 writes nothing for this target.
            ' The Vis 0 pair, 0.2 and 0.3, is the smallest in the table.
            Select Case Vis

                Case 0
                    SweepWidth(0) = 0.2
                    SweepWidth(1) = 0.3

                Case 1
                    SweepWidth(0) = 0.2
                    SweepWidth(1) = 0.4

                Case 2
                    SweepWidth(0) = 0.3
                    SweepWidth(1) = 0.5

                Case 3
                    SweepWidth(0) = 0.3
                    SweepWidth(1) = 0.6

                Case 4

                    SweepWidth(0) = 0.3
                    SweepWidth(1) = 0.6

                Case 5

                    SweepWidth(0) = 0.3
                    SweepWidth(1) = 0.6

            End Select

        End If

        ' Each target test is a separate If rather than an ElseIf, so all 22 tests run on every
        ' call. Only one can match, because Target holds a single value. This row climbs from 0.7
        ' and 1.0 at Vis 0 to 2.5 and 3.3 at Vis 5.
        If Target = 2 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.7
                    SweepWidth(1) = 1

                Case 1

                    SweepWidth(0) = 1.2
                    SweepWidth(1) = 1.6

                Case 2

                    SweepWidth(0) = 1.8
                    SweepWidth(1) = 2.5

                Case 3

                    SweepWidth(0) = 2.1
                    SweepWidth(1) = 2.9

                Case 4

                    SweepWidth(0) = 2.4
                    SweepWidth(1) = 3.2

                Case 5

                    SweepWidth(0) = 2.5
                    SweepWidth(1) = 3.3

            End Select

        End If

        ' Worked example: Vis 2 gives 2.3 and 3.1. Target 3 is below 13, so VSLWeatherCF at WV 1
        ' returns 0.5, which turns these widths into 1.15 and 1.55 when multiplied.
        If Target = 3 Then

            Select Case Vis
                Case 0

                    SweepWidth(0) = 0.8
                    SweepWidth(1) = 1.1

                Case 1

                    SweepWidth(0) = 1.5
                    SweepWidth(1) = 2

                Case 2

                    SweepWidth(0) = 2.3
                    SweepWidth(1) = 3.1

                Case 3

                    SweepWidth(0) = 2.9
                    SweepWidth(1) = 3.8

                Case 4

                    SweepWidth(0) = 3.2
                    SweepWidth(1) = 4.2

                Case 5

                    SweepWidth(0) = 3.4
                    SweepWidth(1) = 4.4

            End Select

        End If

        ' Targets 4, 5 and 6 all start from the same Vis 0 pair, 0.9 and 1.2. They spread apart as
        ' Vis rises and reach 4.1 and 5.3, 4.2 and 5.4, and 4.6 and 5.8 at Vis 5.
        If Target = 4 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.2

                Case 1

                    SweepWidth(0) = 1.7
                    SweepWidth(1) = 2.2

                Case 2

                    SweepWidth(0) = 2.7
                    SweepWidth(1) = 3.5

                Case 3

                    SweepWidth(0) = 3.4
                    SweepWidth(1) = 4.4

                Case 4

                    SweepWidth(0) = 3.8
                    SweepWidth(1) = 5

                Case 5

                    SweepWidth(0) = 4.1
                    SweepWidth(1) = 5.3

            End Select

        End If

        ' This row differs from target 4 by at most 0.2 in either element at every Vis level.
        If Target = 5 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.2

                Case 1

                    SweepWidth(0) = 1.7
                    SweepWidth(1) = 2.3

                Case 2

                    SweepWidth(0) = 2.8
                    SweepWidth(1) = 3.6

                Case 3

                    SweepWidth(0) = 3.5
                    SweepWidth(1) = 4.5

                Case 4

                    SweepWidth(0) = 4
                    SweepWidth(1) = 5.1

                Case 5

                    SweepWidth(0) = 4.2
                    SweepWidth(1) = 5.4

            End Select

        End If

        ' This row pulls ahead of targets 4 and 5 from Vis 2 onward. At Vis 2 it gives 2.9 and
        ' 3.7, against 2.8 and 3.6 for target 5.
        If Target = 6 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.2

                Case 1

                    SweepWidth(0) = 1.8
                    SweepWidth(1) = 2.3

                Case 2

                    SweepWidth(0) = 2.9
                    SweepWidth(1) = 3.7

                Case 3

                    SweepWidth(0) = 3.7
                    SweepWidth(1) = 4.7

                Case 4

                    SweepWidth(0) = 4.2
                    SweepWidth(1) = 5.4

                Case 5

                    SweepWidth(0) = 4.6
                    SweepWidth(1) = 5.8

            End Select

        End If


        ' The gap between the two elements grows with visibility, from 0.2 at Vis 0 (1 and 1.2) to
        ' 1.3 at Vis 5 (4.9 and 6.2).
        If Target = 7 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 1
                    SweepWidth(1) = 1.2

                Case 1

                    SweepWidth(0) = 2
                    SweepWidth(1) = 2.5

                Case 2

                    SweepWidth(0) = 3.2
                    SweepWidth(1) = 4

                Case 3

                    SweepWidth(0) = 4
                    SweepWidth(1) = 5.1

                Case 4

                    SweepWidth(0) = 4.5
                    SweepWidth(1) = 5.7

                Case 5

                    SweepWidth(0) = 4.9
                    SweepWidth(1) = 6.2

            End Select

        End If

        ' Targets 8 and 9 share the Vis 0 pair, 1.0 and 1.3, and then separate. At Vis 5 this row
        ' gives 5.6 and 6.9, against 6 and 7.5 for target 9.
        If Target = 8 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 1.0
                    SweepWidth(1) = 1.3

                Case 1

                    SweepWidth(0) = 2.1
                    SweepWidth(1) = 2.6

                Case 2

                    SweepWidth(0) = 3.5
                    SweepWidth(1) = 4.3

                Case 3

                    SweepWidth(0) = 4.4
                    SweepWidth(1) = 5.7

                Case 4

                    SweepWidth(0) = 5.1
                    SweepWidth(1) = 6.4

                Case 5

                    SweepWidth(0) = 5.6
                    SweepWidth(1) = 6.9

            End Select

        End If

        ' In this table target 9 still falls under VSLWeatherCF's harsh factors, because 9 is
        ' below 13. MVWeatherCF treats 9 the other way, so the same target number is weighted
        ' differently depending on the table.
        If Target = 9 Then

            Select Case Vis
                Case 0

                    SweepWidth(0) = 1
                    SweepWidth(1) = 1.3

                Case 1

                    SweepWidth(0) = 2.2
                    SweepWidth(1) = 2.7

                Case 2

                    SweepWidth(0) = 3.7
                    SweepWidth(1) = 4.3

                Case 3

                    SweepWidth(0) = 4.7
                    SweepWidth(1) = 5.8

                Case 4

                    SweepWidth(0) = 5.5
                    SweepWidth(1) = 6.7

                Case 5

                    SweepWidth(0) = 6
                    SweepWidth(1) = 7.5

            End Select

        End If


        ' At Vis 0 both elements are 0.5. This is the only row in the table where the two values
        ' are equal.
        If Target = 10 Then

            ' Apart from target 1, this row has the lowest top value in the table, 1.4 and 2 at
            ' Vis 5.
            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.5
                    SweepWidth(1) = 0.5

                Case 1

                    SweepWidth(0) = 0.7
                    SweepWidth(1) = 1

                Case 2

                    SweepWidth(0) = 1.0
                    SweepWidth(1) = 1.5

                Case 3

                    SweepWidth(0) = 1.2
                    SweepWidth(1) = 1.8

                Case 4

                    SweepWidth(0) = 1.3
                    SweepWidth(1) = 1.9

                Case 5

                    SweepWidth(0) = 1.4
                    SweepWidth(1) = 2

            End Select

        End If


        ' Worked example: Vis 2 gives 2.3 and 3. At WV 2, VSLWeatherCF returns 0.25 for target 11,
        ' giving 0.575 and 0.75.
        If Target = 11 Then

            Select Case Vis
                Case 0

                    SweepWidth(0) = 0.8
                    SweepWidth(1) = 1

                Case 1

                    SweepWidth(0) = 1.4
                    SweepWidth(1) = 1.9

                Case 2

                    SweepWidth(0) = 2.3
                    SweepWidth(1) = 3

                Case 3

                    SweepWidth(0) = 2.9
                    SweepWidth(1) = 3.9

                Case 4

                    SweepWidth(0) = 3.4
                    SweepWidth(1) = 4.5

                Case 5

                    SweepWidth(0) = 3.8
                    SweepWidth(1) = 5

            End Select

        End If


        ' This is the last target in VSLWeatherCF's first harsh span, Target < 13. For example,
        ' Vis 5 gives 5.6 and 7.3, and at WV 2 these become 1.4 and 1.825.
        If Target = 12 Then

            Select Case Vis
                Case 0

                    SweepWidth(0) = 0.8
                    SweepWidth(1) = 1.2

                Case 1

                    SweepWidth(0) = 1.8
                    SweepWidth(1) = 2.3

                Case 2

                    SweepWidth(0) = 3.1
                    SweepWidth(1) = 4

                Case 3

                    SweepWidth(0) = 4.1
                    SweepWidth(1) = 5.3

                Case 4

                    SweepWidth(0) = 4.9
                    SweepWidth(1) = 6.4

                Case 5

                    SweepWidth(0) = 5.6
                    SweepWidth(1) = 7.3

            End Select

        End If


        ' Targets 13 and 14, like 19 to 22, fall in the group that VSLWeatherCF reduces less in
        ' bad weather.
        If Target = 13 Then

            ' Worked example: Vis 4 gives 7.4 and 9.6. WV 2 uses the milder 0.5 for this target,
            ' giving 3.7 and 4.8, where target 12 at the same WV would keep only a quarter.
            Select Case Vis
                Case 0

                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.2

                Case 1

                    SweepWidth(0) = 2.2
                    SweepWidth(1) = 3

                Case 2

                    SweepWidth(0) = 4.2
                    SweepWidth(1) = 5.4

                Case 3

                    SweepWidth(0) = 5.9
                    SweepWidth(1) = 7.6

                Case 4

                    SweepWidth(0) = 7.4
                    SweepWidth(1) = 9.6

                Case 5

                    SweepWidth(0) = 8.7
                    SweepWidth(1) = 11.3

            End Select

        End If


        ' This row rises most steeply, with element 0 going from 0.9 at Vis 0 to 10.6 at Vis 5,
        ' close to twelve times as much.
        If Target = 14 Then

            Select Case Vis
                Case 0

                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.2

                Case 1

                    SweepWidth(0) = 2.3
                    SweepWidth(1) = 3

                Case 2

                    SweepWidth(0) = 4.6
                    SweepWidth(1) = 6

                Case 3

                    SweepWidth(0) = 6.8
                    SweepWidth(1) = 8.7

                Case 4

                    SweepWidth(0) = 8.8
                    SweepWidth(1) = 11.3

                Case 5

                    SweepWidth(0) = 10.6
                    SweepWidth(1) = 13.6

            End Select

        End If


        ' Target 15 starts VSLWeatherCF's second harsh span, which its test Target > 14 And Target
        ' < 19 defines. The top pair here is 3.4 and 4.5 at Vis 5.
        If Target = 15 Then

            Select Case Vis
                Case 0

                    SweepWidth(0) = 0.8
                    SweepWidth(1) = 1

                Case 1

                    SweepWidth(0) = 1.4
                    SweepWidth(1) = 1.8

                Case 2

                    SweepWidth(0) = 2.2
                    SweepWidth(1) = 2.8

                Case 3

                    SweepWidth(0) = 2.7
                    SweepWidth(1) = 3.5

                Case 4

                    SweepWidth(0) = 3.1
                    SweepWidth(1) = 4.1

                Case 5

                    SweepWidth(0) = 3.4
                    SweepWidth(1) = 4.5

            End Select

        End If


        ' Worked example: Vis 3 gives 3.3 and 4.3. At WV 2 the 0.25 factor brings these to 0.825
        ' and 1.075.
        If Target = 16 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.8
                    SweepWidth(1) = 1.1

                Case 1

                    SweepWidth(0) = 1.6
                    SweepWidth(1) = 2

                Case 2

                    SweepWidth(0) = 2.6
                    SweepWidth(1) = 3.3

                Case 3

                    SweepWidth(0) = 3.3
                    SweepWidth(1) = 4.3

                Case 4

                    SweepWidth(0) = 3.9
                    SweepWidth(1) = 5

                Case 5

                    SweepWidth(0) = 4.4
                    SweepWidth(1) = 5.6

            End Select

        End If


        ' At Vis 0 the pair is 0.9 and 1.1, a gap of only 0.2. By Vis 5 the gap widens to 1.6,
        ' between 5.1 and 6.7.
        If Target = 17 Then

            Select Case Vis
                Case 0

                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.1

                Case 1

                    SweepWidth(0) = 1.8
                    SweepWidth(1) = 2.2

                Case 2

                    SweepWidth(0) = 2.9
                    SweepWidth(1) = 3.8

                Case 3

                    SweepWidth(0) = 3.9
                    SweepWidth(1) = 5

                Case 4

                    SweepWidth(0) = 4.6
                    SweepWidth(1) = 5.9

                Case 5

                    SweepWidth(0) = 5.1
                    SweepWidth(1) = 6.7

            End Select

        End If


        ' This is the last target in the second harsh span. Target 19, the next one, moves to the
        ' milder factors.
        If Target = 18 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.2

                Case 1

                    SweepWidth(0) = 2.0
                    SweepWidth(1) = 2.5

                Case 2

                    SweepWidth(0) = 3.4
                    SweepWidth(1) = 4.4

                Case 3

                    SweepWidth(0) = 4.6
                    SweepWidth(1) = 5.9

                Case 4

                    SweepWidth(0) = 5.5
                    SweepWidth(1) = 7.1

                Case 5

                    SweepWidth(0) = 6.3
                    SweepWidth(1) = 8.1

            End Select

        End If


        ' From here to target 22, VSLWeatherCF applies the milder weather factors, 0.8 and 0.5.
        If Target = 19 Then

            ' Worked example: Vis 4 gives 7.0 and 9.0, and at WV 1 the 0.8 factor makes these 5.6
            ' and 7.2.
            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.3

                Case 1

                    SweepWidth(0) = 2.2
                    SweepWidth(1) = 2.8

                Case 2

                    SweepWidth(0) = 4.1
                    SweepWidth(1) = 5.2

                Case 3

                    SweepWidth(0) = 5.7
                    SweepWidth(1) = 7.2


                Case 4

                    SweepWidth(0) = 7.0
                    SweepWidth(1) = 9.0


                Case 5

                    SweepWidth(0) = 8.1
                    SweepWidth(1) = 10.5

            End Select

        End If

        ' At Vis 2, element 1 is 5.2 here as in target 19, although element 0 is higher, 4.3
        ' against 4.1.
        If Target = 20 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.2

                Case 1

                    SweepWidth(0) = 2.2
                    SweepWidth(1) = 2.9

                Case 2

                    SweepWidth(0) = 4.3
                    SweepWidth(1) = 5.2

                Case 3

                    SweepWidth(0) = 6.1
                    SweepWidth(1) = 7.9

                Case 4

                    SweepWidth(0) = 7.7
                    SweepWidth(1) = 9.9

                Case 5

                    SweepWidth(0) = 9.1
                    SweepWidth(1) = 11.7

            End Select

        End If


        ' Worked example: Vis 5 gives 9.9 and 12.9, and at WV 1 these become 7.92 and 10.32.
        If Target = 21 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.2

                Case 1

                    SweepWidth(0) = 2.3
                    SweepWidth(1) = 3

                Case 2

                    SweepWidth(0) = 4.5
                    SweepWidth(1) = 5.8

                Case 3

                    SweepWidth(0) = 6.5
                    SweepWidth(1) = 8.4

                Case 4

                    SweepWidth(0) = 8.3
                    SweepWidth(1) = 10.8

                Case 5

                    SweepWidth(0) = 9.9
                    SweepWidth(1) = 12.9


            End Select

        End If

        ' At Vis 5 this target gives the largest pair in the table, 10.7 and 13.8.
        If Target = 22 Then
            ' 22 is the highest target with a row. Target 23 or above matches no test, and the
            ' SweepWidth pair stays as it was.
            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.2

                Case 1

                    SweepWidth(0) = 2.4
                    SweepWidth(1) = 3.1

                Case 2

                    SweepWidth(0) = 4.7
                    SweepWidth(1) = 6.1

                Case 3

                    SweepWidth(0) = 6.8
                    SweepWidth(1) = 8.9

                Case 4

                    SweepWidth(0) = 8.9
                    SweepWidth(1) = 11.5

                Case 5

                    SweepWidth(0) = 10.7
                    SweepWidth(1) = 13.8

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Loads one sweep width for Target 1 to 9 and Vis 0 to 4, into SweepWidth(0) only. Element 1
    ''' is not written, so it keeps whatever VSL or an earlier call stored there. Vis 5 has no entry
    ''' here, and like any other out-of-range value it leaves SweepWidth(0) unchanged. Each row
    ''' rises or stays level as Vis goes up.
    ''' </summary>
    Public Sub MERSHIP(ByVal Target As Integer, ByVal Vis As Integer)

        ' Only element 0 is set, and there is no Case 5. A Vis of 5, which VSL accepts, therefore
        ' changes nothing here. This row levels off at 0.7 from Vis 3 onward.
        If Target = 1 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 0.4

                Case 1

                    SweepWidth(0) = 0.5

                Case 2

                    SweepWidth(0) = 0.6

                Case 3

                    SweepWidth(0) = 0.7

                Case 4

                    SweepWidth(0) = 0.7

            End Select

        End If

        ' For the same target number and Vis, this table gives wider values than VSL's element 0.
        ' Target 2 at Vis 4 is 5.5 here, against 2.4 in VSL.
        If Target = 2 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 2.3

                Case 1

                    SweepWidth(0) = 3.2

                Case 2

                    SweepWidth(0) = 4.2

                Case 3

                    SweepWidth(0) = 4.9

                Case 4

                    SweepWidth(0) = 5.5

            End Select

        End If

        ' Worked example: Vis 2 gives 5. Target 3 is below 9, so MVWeatherCF at WV 1 returns 0.5,
        ' and the width becomes 2.5.
        If Target = 3 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 2.5

                Case 1

                    SweepWidth(0) = 3.6

                Case 2

                    SweepWidth(0) = 5

                Case 3

                    SweepWidth(0) = 6.2

                Case 4

                    SweepWidth(0) = 6.9

            End Select

        End If

        ' Targets 4 and 5 track each other closely and differ by at most 0.2 at every Vis level.
        If Target = 4 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 2.6

                Case 1

                    SweepWidth(0) = 4

                Case 2

                    SweepWidth(0) = 5.1

                Case 3

                    SweepWidth(0) = 6.4

                Case 4

                    SweepWidth(0) = 7.3

            End Select

        End If

        ' Worked example: Vis 3 gives 6.5, and at WV 2 the 0.25 factor for targets below 9 gives
        ' 1.625.
        If Target = 5 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 2.7

                Case 1

                    SweepWidth(0) = 4.2

                Case 2

                    SweepWidth(0) = 5.2

                Case 3

                    SweepWidth(0) = 6.5

                Case 4

                    SweepWidth(0) = 7.5

            End Select

        End If

        ' This row stays far below its neighbours. Its top value, 2.3 at Vis 4, is less than a
        ' third of target 5's 7.5.
        If Target = 6 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 1.1

                Case 1

                    SweepWidth(0) = 1.4

                Case 2

                    SweepWidth(0) = 1.9

                Case 3

                    SweepWidth(0) = 2.1

                Case 4

                    SweepWidth(0) = 2.3

            End Select

        End If

        ' This row runs from 2.0 at Vis 0 to 5.8 at Vis 4.
        If Target = 7 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 2.0

                Case 1

                    SweepWidth(0) = 2.9

                Case 2

                    SweepWidth(0) = 4.3

                Case 3

                    SweepWidth(0) = 5.2

                Case 4

                    SweepWidth(0) = 5.8

            End Select

        End If

        ' The step from 4.5 at Vis 1 to 7.6 at Vis 2 is the largest rise among targets 1 to 8. The
        ' row ends at 11.6.
        If Target = 8 Then

            Select Case Vis

                Case 0

                    SweepWidth(0) = 2.8

                Case 1

                    SweepWidth(0) = 4.5

                Case 2

                    SweepWidth(0) = 7.6

                Case 3

                    SweepWidth(0) = 9.4

                Case 4

                    SweepWidth(0) = 11.6

            End Select

        End If

        ' This is the only target in this table that MVWeatherCF gives the milder factors, because
        ' its test is Target < 9.
        If Target = 9 Then

            ' Vis 4 gives 18.1, the largest value in this table. At WV 2 the milder 0.5 turns it
            ' into 9.05, where targets 1 to 8 keep only a quarter.
            Select Case Vis

                Case 0

                    SweepWidth(0) = 3.2

                Case 1

                    SweepWidth(0) = 5.6

                Case 2

                    SweepWidth(0) = 10.7

                Case 3

                    SweepWidth(0) = 14.7

                Case 4

                    SweepWidth(0) = 18.1


            End Select

        End If

    End Sub

    ''' <summary>
    ''' Observer 0 scales the width by 0.9, a 10% cut, and Observer 1 leaves it as is. Any other
    ''' value falls through both tests and returns 0, the default for Single, which would zero any
    ''' width it multiplies.
    ''' </summary>
    Public Function MARFatigueCF(ByVal Observer As Integer) As Single
        'Human fatigue correction factor
        If Observer = 0 Then MARFatigueCF = 0.9
        ' Both tests are separate one-line Ifs, which does no harm because Observer can match only
        ' one. For example, a width of 4.4 becomes 3.96 with Observer 0 and stays 4.4 with
        ' Observer 1.
        If Observer = 1 Then MARFatigueCF = 1
    End Function

    ''' <summary>
    ''' WV 0 leaves the sweep width unchanged, and WV 1 and 2 cut it. Any WV outside 0 to 2 matches
    ''' no case and returns 0. For example, Target 5 at Vis 4 and WV 2 keeps a quarter of its width,
    ''' so 7.5 becomes 1.875.
    ''' </summary>
    Public Function MVWeatherCF(ByVal Target As Integer, ByVal WV As Integer) As Single
        'Weather correction factors for Maritime Sweep Width tables
        Select Case WV

            ' WV 0 returns 1 whatever the Target, including targets that MERSHIP has no row for.
            Case 0

                MVWeatherCF = 1

            Case 1

                ' Targets 1 to 8 are cut harder than target 9. They get 0.5 against 0.8 at WV 1,
                ' and 0.25 against 0.5 at WV 2.
                If Target < 9 Then

                    ' Target < 9 also catches zero and negative values, so they get the harsh
                    ' factor here rather than 0.
                    MVWeatherCF = 0.5

                Else
                    ' Every Target of 9 or more reaches this branch, including values above 9 that
                    ' MERSHIP does not cover.
                    MVWeatherCF = 0.8

                End If

            ' WV 2 keeps the same split at 9 as WV 1 but returns smaller factors. For example,
            ' target 2 at Vis 4, 5.5, becomes 1.375.
            Case 2

                If Target < 9 Then

                    MVWeatherCF = 0.25

                Else

                    MVWeatherCF = 0.5

                End If

        End Select
    End Function

    ''' <summary>
    ''' Uses the same WV scale as MVWeatherCF, but splits the targets differently. Targets 1 to 12
    ''' and 15 to 18 take the harsh factors, while 13, 14 and 19 and above take the milder ones. Any
    ''' WV outside 0 to 2 returns 0.
    ''' </summary>
    Public Function VSLWeatherCF(ByVal Target As Integer, ByVal WV As Integer) As Single
        'Weather correction factors for Visual Sweep Width tables
        Select Case WV

            ' As in MVWeatherCF, WV 0 returns 1 for any Target, whether VSL has a row for it or
            ' not.
            Case 0
                VSLWeatherCF = 1

            Case 1
                ' These two range tests must stay in step with the matching tests under Case 2.
                ' Otherwise the two weather levels would group the targets differently.
                If Target < 13 Then
                    ' Target < 13 also takes in zero and negative values, so these get the harsh
                    ' factor too.
                    VSLWeatherCF = 0.5
                ElseIf Target > 14 And Target < 19 Then
                    ' VB's And evaluates both comparisons, which gives the same result as AndAlso
                    ' for these plain integer tests. The branch is true only for targets 15 to 18.
                    VSLWeatherCF = 0.5
                Else
                    ' For example, Target 14 at Vis 5 and WV 1 gives 10.6 times 0.8, which is
                    ' 8.48.
                    VSLWeatherCF = 0.8
                End If

            ' This branch uses the same three-way split with smaller factors. Element 1 for target
            ' 15 at Vis 5, 4.5, falls to 1.125, while target 14's 13.6 falls to 6.8.
            Case 2
                If Target < 13 Then
                    VSLWeatherCF = 0.25
                ElseIf Target > 14 And Target < 19 Then
                    VSLWeatherCF = 0.25
                Else
                    ' Targets 13 and 14, and every Target of 19 or more, land here, including
                    ' values past 22 that VSL has no row for.
                    VSLWeatherCF = 0.5
                End If

        End Select
    End Function


End Module
