''' <summary>
''' Target numbers are split across the subs by range: LandTarget 1 to 4, PIW checks 6, Raft 7 to
''' 14, Boat 15 to 19, Sail 20 to 25 and Ship 26 to 28. Each sub ignores Targets outside its own
''' range, so a Target sent to the wrong sub gets the previous lookup's widths back. No Select Case
''' here has a Case Else, so a Vis outside 0 to 5 also leaves SweepWidth as it was.
''' </summary>
Module modSweepWidth
    ''' <summary>
    ''' SweepWidth is the only output of this module. A caller picks the sub for its target, calls
    ''' it, then reads entries 0 to 3, which follow the order in the trailing comment. A sub writes
    ''' all four entries only when Target, Vis and, where used, Platform match one of its rows.
    ''' Otherwise it returns without touching the array, and the previous lookup's widths stay in
    ''' place. The array is module-level and shared by every sub, so results must be read before the
    ''' next lookup, and lookups from more than one thread must not overlap.
    ''' </summary>
    Public SweepWidth(3) As Double 'low opt, optimum, high opt, v. high opt
    Public CorrectW(3) As Double
    ''' <summary>
    ''' LandTarget takes no Platform, so the same row is used whatever platform searches. Targets 1
    ''' to 4 are handled as an ElseIf chain. Any other Target leaves SweepWidth unchanged.
    ''' </summary>
    Public Sub LandTarget(ByVal Target As Integer, ByVal Vis As Integer)
        'Land Target
        'Bench Mark
        If Target = 1 Then
            ' Vis 0 writes explicit zeros rather than skipping the row, so an earlier lookup's
            ' widths never survive into a Very poor result. For this target, bands 2 and 3 are
            ' zero in every row. LOW OPTIMUM and OPTIMUM hold the same values, as do the last
            ' three rows. The rows are separate copies, so editing one does not change the others.
            Select Case Vis
                ' Select Case compares Vis to each Case value for exact Integer equality and runs
                ' only the first match. Each Case value must therefore stay unique. If two Cases
                ' shared a value, the second row could never run.
                Case 0 'Very poor
                    SweepWidth(0) = 0
                    SweepWidth(1) = 0
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                ' LandTarget(1, 1) gives 0.4, 0.4, 0, 0. A caller that reads band 2 or 3 for
                ' Target 1 gets 0 at every Vis. That 0 is a real table entry written here, not a
                ' leftover from an earlier lookup.
                Case 1 'LOW OPTIMUM
                    SweepWidth(0) = 0.4
                    SweepWidth(1) = 0.4
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                ' OPTIMUM repeats the LOW OPTIMUM row exactly, so Vis 1 and Vis 2 give the same
                ' Target 1 result until one of the two copies is edited on its own.
                Case 2 'OPTIMUM
                    SweepWidth(0) = 0.4
                    SweepWidth(1) = 0.4
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                ' This is the only step up in the Target 1 table. Bands 0 and 1 go from 0.4 at Vis
                ' 1 and 2 to 0.5 at Vis 3, 4 and 5.
                Case 3 'HIGH OPTIMIMUM
                    SweepWidth(0) = 0.5
                    SweepWidth(1) = 0.5
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                Case 4 'GOOD
                    SweepWidth(0) = 0.5
                    SweepWidth(1) = 0.5
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                ' EXCELLENT for Target 1 is 0.5, 0.5, 0, 0. That is well below the other land
                ' targets at the same Vis; for example, Target 2 gives 1.3, 1.5, 1.7, 2.0.
                Case 5 'EXCELLENT
                    SweepWidth(0) = 0.5
                    SweepWidth(1) = 0.5
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
            End Select
            'Survivor
        ElseIf Target = 2 Then
            ' Within each row the widths never fall from band 0 to band 3. For example, HIGH
            ' OPTIMUM gives 1.3, 1.4, 1.7, 2.0. GOOD and EXCELLENT are identical copies.
            Select Case Vis
                ' Very poor zeroes all four entries here too, so LandTarget(2, 0) clears whatever
                ' an earlier call left. Very poor in Raft, Boat, Sail and Ship writes non-zero
                ' widths instead.
                Case 0 'Very poor
                    SweepWidth(0) = 0
                    SweepWidth(1) = 0
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                ' LOW OPTIMUM rises only from band 0 to band 1, 0.9 to 1.0, then stays flat. The
                ' same four values appear as the Platform 1 LOW OPTIMUM row of Target 15 in Boat.
                Case 1 'LOW OPTIMUM
                    SweepWidth(0) = 0.9
                    SweepWidth(1) = 1.0
                    SweepWidth(2) = 1.0
                    SweepWidth(3) = 1.0
                ' OPTIMUM gives 1.3, 1.4, 1.4, 1.5, a spread of 0.2 from band 0 to band 3. HIGH
                ' OPTIMUM below keeps bands 0 and 1 but widens band 3 to 2.0.
                Case 2 'OPTIMUM
                    SweepWidth(0) = 1.3
                    SweepWidth(1) = 1.4
                    SweepWidth(2) = 1.4
                    SweepWidth(3) = 1.5
                Case 3 'HIGH OPTIMIMUM
                    SweepWidth(0) = 1.3
                    SweepWidth(1) = 1.4
                    SweepWidth(2) = 1.7
                    SweepWidth(3) = 2.0
                ' GOOD differs from HIGH OPTIMUM only in band 1, 1.5 against 1.4. Bands 0, 2 and 3
                ' hold 1.3, 1.7 and 2.0 in both rows.
                Case 4 'GOOD
                    SweepWidth(0) = 1.3
                    SweepWidth(1) = 1.5
                    SweepWidth(2) = 1.7
                    SweepWidth(3) = 2.0
                Case 5 'EXCELLENT
                    SweepWidth(0) = 1.3
                    SweepWidth(1) = 1.5
                    SweepWidth(2) = 1.7
                    SweepWidth(3) = 2.0
            End Select
            'LIFERAFT
        ElseIf Target = 3 Then
            ' Within each row the widths never fall with band. GOOD and EXCELLENT are identical
            ' copies at 1.4, 1.6, 1.8, 2.0. LOW OPTIMUM is flat at 1.0 in every band.
            Select Case Vis
                ' Very poor is zero here as for Targets 1, 2 and 4. So any LandTarget call with a
                ' Target from 1 to 4 and Vis 0 leaves all four entries at 0.
                Case 0 'Very poor
                    SweepWidth(0) = 0
                    SweepWidth(1) = 0
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                ' Target 3 is never below Target 2 in any cell. For example, LOW OPTIMUM band 0 is
                ' 1.0 here against 0.9 there, and HIGH OPTIMUM band 3 is 2.0 in both.
                Case 1 'LOW OPTIMUM
                    SweepWidth(0) = 1.0
                    SweepWidth(1) = 1.0
                    SweepWidth(2) = 1.0
                    SweepWidth(3) = 1.0
                ' Band 0 reaches 1.4 at OPTIMUM and stays there through EXCELLENT. Only bands 1 to
                ' 3 keep growing; band 3 goes 1.6, 2.0, 2.0, 2.0 from Vis 2 to Vis 5.
                Case 2 'OPTIMUM
                    SweepWidth(0) = 1.4
                    SweepWidth(1) = 1.5
                    SweepWidth(2) = 1.5
                    SweepWidth(3) = 1.6
                ' HIGH OPTIMUM and GOOD differ only in band 1, 1.5 against 1.6. This is the same
                ' single-band step seen between the same two rows of Target 2.
                Case 3 'HIGH OPTIMIMUM
                    SweepWidth(0) = 1.4
                    SweepWidth(1) = 1.5
                    SweepWidth(2) = 1.8
                    SweepWidth(3) = 2.0
                Case 4 'GOOD
                    SweepWidth(0) = 1.4
                    SweepWidth(1) = 1.6
                    SweepWidth(2) = 1.8
                    SweepWidth(3) = 2.0
                Case 5 'EXCELLENT
                    SweepWidth(0) = 1.4
                    SweepWidth(1) = 1.6
                    SweepWidth(2) = 1.8
                    SweepWidth(3) = 2.0
            End Select
            'LIFERAFT OCCUPIED
        ElseIf Target = 4 Then
            ' Every non-zero cell here is larger than the same cell of Target 3. For example,
            ' OPTIMUM band 0 is 2.0 against 1.4. HIGH OPTIMUM, GOOD and EXCELLENT are three
            ' identical copies of 2.2, 3.0, 3.2, 3.5.
            Select Case Vis
                ' Very poor is zero even for Target 4, whose non-zero cells are the largest in
                ' LandTarget. Going from Vis 0 to Vis 1 therefore moves band 3 straight from 0 to
                ' 2.2.
                Case 0 'Very poor
                    SweepWidth(0) = 0
                    SweepWidth(1) = 0
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                ' LOW OPTIMUM climbs 1.2, 1.8, 2.0, 2.2, a spread of 1.0 from band 0 to band 3. At
                ' this Vis, Targets 2 and 3 vary by at most 0.1 across their bands.
                Case 1 'LOW OPTIMUM
                    SweepWidth(0) = 1.2
                    SweepWidth(1) = 1.8
                    SweepWidth(2) = 2.0
                    SweepWidth(3) = 2.2
                ' OPTIMUM jumps 0.7 from band 0 to band 1, 2.0 to 2.7. It then adds only 0.1 per
                ' band to reach 2.9.
                Case 2 'OPTIMUM
                    SweepWidth(0) = 2.0
                    SweepWidth(1) = 2.7
                    SweepWidth(2) = 2.8
                    SweepWidth(3) = 2.9
                ' HIGH OPTIMUM adds 0.2 to band 0 over OPTIMUM but 0.6 to band 3, 2.9 to 3.5. The
                ' bands therefore spread further apart as Vis rises.
                Case 3 'HIGH OPTIMIMUM
                    SweepWidth(0) = 2.2
                    SweepWidth(1) = 3.0
                    SweepWidth(2) = 3.2
                    SweepWidth(3) = 3.5
                Case 4 'GOOD
                    SweepWidth(0) = 2.2
                    SweepWidth(1) = 3.0
                    SweepWidth(2) = 3.2
                    SweepWidth(3) = 3.5
                Case 5 'EXCELLENT
                    SweepWidth(0) = 2.2
                    SweepWidth(1) = 3.0
                    SweepWidth(2) = 3.2
                    SweepWidth(3) = 3.5
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Target does not choose a table here: every Target gets the same person-in-water rows, and
    ''' Target only decides the four-fold step at the end. Platform is matched exactly, 1 for
    ''' airborne and 0 for surface, and any other value writes no row. In Raft, Boat, Sail and Ship,
    ''' by contrast, every Platform other than 1 takes the second column.
    ''' </summary>
    Public Sub PIW(ByVal Target As Integer, ByVal Platform As Integer, ByVal Vis As Integer)
        'PIW
        If Platform = 1 Then 'Airborne
            ' In the airborne rows band 3 is zero in every row. Band 2 is zero except at
            ' EXCELLENT, where it gets 0.1. Bands 0 and 1 are 0.1 from LOW OPTIMUM up.
            Select Case Vis
                ' Very poor writes zeros in the airborne table, and the later four-fold step keeps
                ' them at 0. So PIW(6, 1, 0) returns 0 in every entry.
                Case 0 'Very poor
                    SweepWidth(0) = 0
                    SweepWidth(1) = 0
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                ' From LOW OPTIMUM to GOOD the airborne rows are identical at 0.1, 0.1, 0, 0. Any
                ' Vis from 1 to 4 therefore gives the same airborne result.
                Case 1 'LOW OPTIMUM
                    SweepWidth(0) = 0.1
                    SweepWidth(1) = 0.1
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                Case 2 'OPTIMUM
                    SweepWidth(0) = 0.1
                    SweepWidth(1) = 0.1
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                Case 3 'HIGH OPTIMIMUM
                    SweepWidth(0) = 0.1
                    SweepWidth(1) = 0.1
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                Case 4 'GOOD
                    SweepWidth(0) = 0.1
                    SweepWidth(1) = 0.1
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                ' EXCELLENT is the only airborne row that differs from its neighbours, adding 0.1
                ' in band 2. PIW(6, 1, 5) gives 0.4, 0.1, 0.1, 0.
                Case 5 'EXCELLENT
                    SweepWidth(0) = 0.1
                    SweepWidth(1) = 0.1
                    SweepWidth(2) = 0.1
                    SweepWidth(3) = 0
            End Select
        End If
        ' This is a separate If, not an ElseIf. Platform cannot equal both 1 and 0, so at most one
        ' table writes per call. A value such as 2 passes both tests without writing anything.
        If Platform = 0 Then 'Surface
            ' In the surface rows band 2 becomes 0.1 from HIGH OPTIMUM up, and band 3 only at
            ' EXCELLENT. At every Vis the surface row is never below the airborne row.
            Select Case Vis
                ' Surface Very poor is zero, as in the airborne table. So at Vis 0 the result is
                ' the same for Platform 0 and Platform 1.
                Case 0 'Very poor
                    SweepWidth(0) = 0
                    SweepWidth(1) = 0
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                ' LOW OPTIMUM and OPTIMUM match the airborne rows exactly. The two platforms first
                ' differ at HIGH OPTIMUM.
                Case 1 'LOW OPTIMUM
                    SweepWidth(0) = 0.1
                    SweepWidth(1) = 0.1
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                Case 2 'OPTIMUM
                    SweepWidth(0) = 0.1
                    SweepWidth(1) = 0.1
                    SweepWidth(2) = 0
                    SweepWidth(3) = 0
                ' PIW(6, 0, 3) gives 0.4, 0.1, 0.1, 0, while PIW(6, 1, 3) gives 0.4, 0.1, 0, 0.
                ' The four-fold step touches neither band 2 nor band 3, so the platforms stay
                ' apart there.
                Case 3 'HIGH OPTIMIMUM
                    SweepWidth(0) = 0.1
                    SweepWidth(1) = 0.1
                    SweepWidth(2) = 0.1
                    SweepWidth(3) = 0
                Case 4 'GOOD
                    SweepWidth(0) = 0.1
                    SweepWidth(1) = 0.1
                    SweepWidth(2) = 0.1
                    SweepWidth(3) = 0
                ' EXCELLENT is the one surface row with all four bands at 0.1. With a Target other
                ' than 6, PIW(5, 0, 5) sets every entry to 0.1.
                Case 5 'EXCELLENT
                    SweepWidth(0) = 0.1
                    SweepWidth(1) = 0.1
                    SweepWidth(2) = 0.1
                    SweepWidth(3) = 0.1
            End Select
        End If

        ' Order matters: the scaling runs after the tables have written SweepWidth, so it acts on
        ' the value just looked up. Placed above the tables, the tables would overwrite it. Only
        ' band 0 is scaled, and bands 1 to 3 keep their table values. With Platform 1 and Vis 2,
        ' band 0 becomes 0.1 * 4.0 = 0.4 while band 1 stays 0.1. The check looks at Target alone.
        ' If Platform is neither 0 nor 1, no table is written, and the multiply scales whatever
        ' band 0 already held. Repeated calls of that kind compound, so 0.4 becomes 1.6 on the
        ' next call.
        If Target = 6 Then 'PIW HF EPIRB for WIDE AREA windows ±8° & ±172°
            ' Band 0 is 0.1 in every row from Vis 1 to 5 in both tables. So for Target 6 with
            ' Platform 0 or 1 and any of those Vis values, band 0 always ends at 0.1 * 4.0 = 0.4.
            SweepWidth(0) = SweepWidth(0) * 4.0
        End If 'times this by 4

    End Sub

    ''' <summary>
    ''' This sub fills Target 7 to 14, the blocks commented as one-person rafts and boats of several
    ''' lengths. Each block is a separate If rather than ElseIf. Only one can match because Target
    ''' holds a single value. Unlike LandTarget and PIW, Vis 0 here gives non-zero widths in every
    ''' cell.
    ''' </summary>
    Public Sub Raft(ByVal Target As Integer, ByVal Platform As Integer, ByVal Vis As Integer)
        'Raft (One Person) Unoccupied
        If Target = 7 Then
            ' In every cell the Else column is strictly larger than the Platform 1 column. GOOD
            ' and EXCELLENT are identical copies in both columns, at 1.4 and 1.8 across all bands.
            Select Case Vis
                ' Across Raft, Boat, Sail and Ship, the Very poor widths never increase from band
                ' 0 to band 3 in either column. For example, Target 7 on Platform 1 gives 0.3,
                ' 0.3, 0.2, 0.1.
                Case 0 'Very poor
                    ' Platform 1 takes the first column, and every other value, 0 included, falls
                    ' to the Else column. The same split is used in every target block of Raft,
                    ' Boat, Sail and Ship. In all of those blocks the Else value is never smaller
                    ' than the Platform 1 value in the same cell, which is a quick check when
                    ' editing a row.
                    If Platform = 1 Then
                        ' Raft(7, 1, 0) gives 0.3, 0.3, 0.2, 0.1. A Very poor lookup here still
                        ' overwrites all four entries with non-zero widths.
                        SweepWidth(0) = 0.3
                        SweepWidth(1) = 0.3
                        SweepWidth(2) = 0.2
                        SweepWidth(3) = 0.1
                    Else
                        ' Raft(7, 0, 0) and Raft(7, 2, 0) both land here and give 0.4, 0.4, 0.3,
                        ' 0.2. At this Vis the Else column is exactly 0.1 above the Platform 1 row
                        ' in every band.
                        SweepWidth(0) = 0.4
                        SweepWidth(1) = 0.4
                        SweepWidth(2) = 0.3
                        SweepWidth(3) = 0.2
                    End If
                ' Each Case in Raft, Boat, Sail and Ship holds an If/Else on Platform. A lookup
                ' tests Vis first, then Platform, and writes exactly one of the two rows in the
                ' matched Case.
                Case 1 'LOW OPTIMUM
                    ' At LOW OPTIMUM, Platform 1 dips only in band 3, 0.7 to 0.6. The Else row has
                    ' the same shape at 0.9 and 0.8.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.7
                        SweepWidth(1) = 0.7
                        SweepWidth(2) = 0.7
                        SweepWidth(3) = 0.6
                    Else
                        SweepWidth(0) = 0.9
                        SweepWidth(1) = 0.9
                        SweepWidth(2) = 0.9
                        SweepWidth(3) = 0.8
                    End If
                ' OPTIMUM is flat in both columns, 0.9 on Platform 1 and 1.2 otherwise. So Raft(7,
                ' 1, 2) and Raft(7, 0, 2) each return one value in all four entries.
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 0.9
                        SweepWidth(1) = 0.9
                        SweepWidth(2) = 0.9
                        SweepWidth(3) = 0.9
                    Else
                        SweepWidth(0) = 1.2
                        SweepWidth(1) = 1.2
                        SweepWidth(2) = 1.2
                        SweepWidth(3) = 1.2
                    End If
                Case 3 'HIGH OPTIMIMUM
                    ' HIGH OPTIMUM on Platform 1 peaks in band 2 at 1.3 and falls back to 1.2 in
                    ' band 3. The Else row at this Vis is flat at 1.6.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.2
                        SweepWidth(1) = 1.2
                        SweepWidth(2) = 1.3
                        SweepWidth(3) = 1.2
                    Else
                        SweepWidth(0) = 1.6
                        SweepWidth(1) = 1.6
                        SweepWidth(2) = 1.6
                        SweepWidth(3) = 1.6
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        SweepWidth(0) = 1.4
                        SweepWidth(1) = 1.4
                        SweepWidth(2) = 1.4
                        SweepWidth(3) = 1.4
                    Else
                        ' At GOOD the Else column is 0.4 above Platform 1 in every band, 1.8
                        ' against 1.4. No row of Target 7 has a larger gap between the two
                        ' columns.
                        SweepWidth(0) = 1.8
                        SweepWidth(1) = 1.8
                        SweepWidth(2) = 1.8
                        SweepWidth(3) = 1.8
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 1.4
                        SweepWidth(1) = 1.4
                        SweepWidth(2) = 1.4
                        SweepWidth(3) = 1.4
                    Else
                        SweepWidth(0) = 1.8
                        SweepWidth(1) = 1.8
                        SweepWidth(2) = 1.8
                        SweepWidth(3) = 1.8
                    End If
            End Select
        End If
        'Raft (One Person) Occupied
        If Target = 8 Then
            ' Every cell is strictly larger than the same cell of Target 7. For example, OPTIMUM
            ' on Platform 1 is 1.3 against 0.9. Unlike Target 7, GOOD and EXCELLENT differ.
            Select Case Vis
                Case 0 'Very poor
                    ' Very poor on Platform 1 drops 0.1 from band 0 to band 1, 0.4 to 0.3. In
                    ' Target 7 the first two bands are equal at this Vis.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.4
                        SweepWidth(1) = 0.3
                        SweepWidth(2) = 0.3
                        SweepWidth(3) = 0.2
                    Else
                        SweepWidth(0) = 0.5
                        SweepWidth(1) = 0.5
                        SweepWidth(2) = 0.4
                        SweepWidth(3) = 0.3
                    End If
                Case 1 'LOW OPTIMUM
                    ' LOW OPTIMUM on Platform 1 is 1.0 in bands 0 to 2 and 0.9 in band 3. The Else
                    ' row is flat at 1.2.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.0
                        SweepWidth(1) = 1.0
                        SweepWidth(2) = 1.0
                        SweepWidth(3) = 0.9
                    Else
                        SweepWidth(0) = 1.2
                        SweepWidth(1) = 1.2
                        SweepWidth(2) = 1.2
                        SweepWidth(3) = 1.2
                    End If
                Case 2 'OPTIMUM
                    ' Raft(8, 1, 2) gives 1.3 in every band. The Else row at OPTIMUM steps from
                    ' 1.6 to 1.7 after band 0 and then holds.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.3
                        SweepWidth(1) = 1.3
                        SweepWidth(2) = 1.3
                        SweepWidth(3) = 1.3
                    Else
                        SweepWidth(0) = 1.6
                        SweepWidth(1) = 1.7
                        SweepWidth(2) = 1.7
                        SweepWidth(3) = 1.7
                    End If
                Case 3 'HIGH OPTIMIMUM
                    ' HIGH OPTIMUM adds 0.5 to band 0 on Platform 1, 1.3 to 1.8. That is more than
                    ' the step from LOW OPTIMUM to OPTIMUM (0.3) or from HIGH OPTIMUM to GOOD
                    ' (0.2).
                    If Platform = 1 Then
                        SweepWidth(0) = 1.8
                        SweepWidth(1) = 1.8
                        SweepWidth(2) = 1.9
                        SweepWidth(3) = 1.9
                    Else
                        SweepWidth(0) = 2.2
                        SweepWidth(1) = 2.3
                        SweepWidth(2) = 2.3
                        SweepWidth(3) = 2.3
                    End If
                Case 4 'GOOD
                    ' Platform 1 goes from 2.0, 2.1, 2.1, 2.2 at GOOD to 2.2, 2.3, 2.3, 2.3 at
                    ' EXCELLENT. Band 0 grows by 0.2 there and band 3 by only 0.1.
                    If Platform = 1 Then
                        SweepWidth(0) = 2.0
                        SweepWidth(1) = 2.1
                        SweepWidth(2) = 2.1
                        SweepWidth(3) = 2.2
                    Else
                        SweepWidth(0) = 2.6
                        SweepWidth(1) = 2.6
                        SweepWidth(2) = 2.7
                        SweepWidth(3) = 2.7
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 2.2
                        SweepWidth(1) = 2.3
                        SweepWidth(2) = 2.3
                        SweepWidth(3) = 2.3
                    Else
                        ' Raft(8, 0, 5) gives 2.8, 2.9, 2.9, 3.0, the largest widths for Target 8
                        ' in either column.
                        SweepWidth(0) = 2.8
                        SweepWidth(1) = 2.9
                        SweepWidth(2) = 2.9
                        SweepWidth(3) = 3.0
                    End If
            End Select
        End If
        'Boat less than 8m
        If Target = 9 Then
            ' Band 0 rises at each step of Vis in both columns: 0.4, 1.1, 1.5, 2.2, 2.5, 2.8 for
            ' Platform 1. Raft(9, 0, 3) gives 2.7, 2.8, 2.8, 2.8.
            Select Case Vis
                Case 0 'Very poor
                    ' The Very poor rows of Target 9 are identical in both columns to those of
                    ' Target 15 in Boat: 0.4, 0.4, 0.3, 0.2 and 0.5, 0.5, 0.4, 0.3.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.4
                        SweepWidth(1) = 0.4
                        SweepWidth(2) = 0.3
                        SweepWidth(3) = 0.2
                    Else
                        SweepWidth(0) = 0.5
                        SweepWidth(1) = 0.5
                        SweepWidth(2) = 0.4
                        SweepWidth(3) = 0.3
                    End If
                Case 1 'LOW OPTIMUM
                    ' LOW OPTIMUM is flat in both columns, 1.1 on Platform 1 and 1.4 otherwise.
                    ' That is a column gap of 0.3 in every band.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.1
                        SweepWidth(1) = 1.1
                        SweepWidth(2) = 1.1
                        SweepWidth(3) = 1.1
                    Else
                        SweepWidth(0) = 1.4
                        SweepWidth(1) = 1.4
                        SweepWidth(2) = 1.4
                        SweepWidth(3) = 1.4
                    End If
                Case 2 'OPTIMUM
                    ' OPTIMUM gains 0.1 from band 0 to band 1 in both columns and then stays
                    ' level: 1.5, 1.6, 1.6, 1.6 and 1.9, 2.0, 2.0, 2.0.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.5
                        SweepWidth(1) = 1.6
                        SweepWidth(2) = 1.6
                        SweepWidth(3) = 1.6
                    Else
                        SweepWidth(0) = 1.9
                        SweepWidth(1) = 2.0
                        SweepWidth(2) = 2.0
                        SweepWidth(3) = 2.0
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 2.2
                        SweepWidth(1) = 2.2
                        SweepWidth(2) = 2.3
                        SweepWidth(3) = 2.3
                    Else
                        SweepWidth(0) = 2.7
                        SweepWidth(1) = 2.8
                        SweepWidth(2) = 2.8
                        SweepWidth(3) = 2.8
                    End If
                Case 4 'GOOD
                    ' Raft(9, 1, 4) gives 2.5, 2.6, 2.6, 2.7. The Else row at GOOD gives 3.2, 3.2,
                    ' 3.3, 3.3.
                    If Platform = 1 Then
                        SweepWidth(0) = 2.5
                        SweepWidth(1) = 2.6
                        SweepWidth(2) = 2.6
                        SweepWidth(3) = 2.7
                    Else
                        SweepWidth(0) = 3.2
                        SweepWidth(1) = 3.2
                        SweepWidth(2) = 3.3
                        SweepWidth(3) = 3.3
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 2.8
                        SweepWidth(1) = 2.8
                        SweepWidth(2) = 2.9
                        SweepWidth(3) = 2.9
                    Else
                        ' EXCELLENT in the Else column gives 3.5, 3.5, 3.6, 3.6, the top of Target
                        ' 9. Band 0 there is 0.7 above Platform 1.
                        SweepWidth(0) = 3.5
                        SweepWidth(1) = 3.5
                        SweepWidth(2) = 3.6
                        SweepWidth(3) = 3.6
                    End If
            End Select
        End If
        'Boat 8m
        If Target = 10 Then
            ' The Very poor rows are identical to those of Target 11 in both columns. Raft(10, 1,
            ' 4) gives 2.7, 2.8, 2.8, 2.9.
            Select Case Vis
                Case 0 'Very poor
                    If Platform = 1 Then
                        SweepWidth(0) = 0.4
                        SweepWidth(1) = 0.4
                        SweepWidth(2) = 0.3
                        SweepWidth(3) = 0.2
                    Else
                        ' Raft(10, 0, 0) gives 0.6, 0.5, 0.4, 0.3, falling 0.1 per band.
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.5
                        SweepWidth(2) = 0.4
                        SweepWidth(3) = 0.3
                    End If
                Case 1 'LOW OPTIMUM
                    ' LOW OPTIMUM is flat in both columns, 1.2 and 1.5. Each is 0.1 above the
                    ' matching row of Target 9.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.2
                        SweepWidth(1) = 1.2
                        SweepWidth(2) = 1.2
                        SweepWidth(3) = 1.2
                    Else
                        SweepWidth(0) = 1.5
                        SweepWidth(1) = 1.5
                        SweepWidth(2) = 1.5
                        SweepWidth(3) = 1.5
                    End If
                Case 2 'OPTIMUM
                    ' Raft(10, 1, 2) gives 1.6, 1.7, 1.7, 1.7 and the Else row 2.0, 2.1, 2.1, 2.1.
                    ' Both are Target 9's OPTIMUM rows plus 0.1 in every band.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.6
                        SweepWidth(1) = 1.7
                        SweepWidth(2) = 1.7
                        SweepWidth(3) = 1.7
                    Else
                        SweepWidth(0) = 2.0
                        SweepWidth(1) = 2.1
                        SweepWidth(2) = 2.1
                        SweepWidth(3) = 2.1
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 2.3
                        SweepWidth(1) = 2.4
                        SweepWidth(2) = 2.4
                        SweepWidth(3) = 2.5
                    Else
                        ' The Else row at HIGH OPTIMUM is 2.8, 2.9, 3.0, 3.0 against 2.3, 2.4,
                        ' 2.4, 2.5 on Platform 1. The gap is 0.5 in band 0 and 0.6 in band 2.
                        SweepWidth(0) = 2.8
                        SweepWidth(1) = 2.9
                        SweepWidth(2) = 3.0
                        SweepWidth(3) = 3.0
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        SweepWidth(0) = 2.7
                        SweepWidth(1) = 2.8
                        SweepWidth(2) = 2.8
                        SweepWidth(3) = 2.9
                    Else
                        ' Raft(10, 0, 4) rises by exactly 0.1 per band, from 3.3 to 3.6.
                        SweepWidth(0) = 3.3
                        SweepWidth(1) = 3.4
                        SweepWidth(2) = 3.5
                        SweepWidth(3) = 3.6
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 2.9
                        SweepWidth(1) = 3.0
                        SweepWidth(2) = 3.1
                        SweepWidth(3) = 3.2
                    Else
                        ' The Else row at EXCELLENT gives 3.7, 3.8, 3.9, 3.9. Band 3 repeats band
                        ' 2 here, unlike the GOOD row above it.
                        SweepWidth(0) = 3.7
                        SweepWidth(1) = 3.8
                        SweepWidth(2) = 3.9
                        SweepWidth(3) = 3.9
                    End If
            End Select
        End If
        'Boat 10m
        If Target = 11 Then
            ' LOW OPTIMUM on Platform 1 peaks in the middle bands at 1.2, 1.3, 1.3, 1.2. The Else
            ' column at that Vis is flat at 1.6.
            Select Case Vis
                Case 0 'Very poor
                    If Platform = 1 Then
                        SweepWidth(0) = 0.4
                        SweepWidth(1) = 0.4
                        SweepWidth(2) = 0.3
                        SweepWidth(3) = 0.2
                    Else
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.5
                        SweepWidth(2) = 0.4
                        SweepWidth(3) = 0.3
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 1.2
                        SweepWidth(1) = 1.3
                        SweepWidth(2) = 1.3
                        SweepWidth(3) = 1.2
                    Else
                        SweepWidth(0) = 1.6
                        SweepWidth(1) = 1.6
                        SweepWidth(2) = 1.6
                        SweepWidth(3) = 1.6
                    End If
                Case 2 'OPTIMUM
                    ' OPTIMUM gives 1.7, 1.8, 1.8, 1.8 on Platform 1. The Else row gives 2.2, 2.2,
                    ' 2.2, 2.3, rising only in the last band.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.7
                        SweepWidth(1) = 1.8
                        SweepWidth(2) = 1.8
                        SweepWidth(3) = 1.8
                    Else
                        SweepWidth(0) = 2.2
                        SweepWidth(1) = 2.2
                        SweepWidth(2) = 2.2
                        SweepWidth(3) = 2.3
                    End If
                Case 3 'HIGH OPTIMIMUM
                    ' Raft(11, 1, 3) gives 2.5, 2.6, 2.6, 2.7. Target 10 gives 2.3, 2.4, 2.4, 2.5
                    ' at the same Vis and Platform, so each band here is 0.2 higher.
                    If Platform = 1 Then
                        SweepWidth(0) = 2.5
                        SweepWidth(1) = 2.6
                        SweepWidth(2) = 2.6
                        SweepWidth(3) = 2.7
                    Else
                        SweepWidth(0) = 3.1
                        SweepWidth(1) = 3.2
                        SweepWidth(2) = 3.2
                        SweepWidth(3) = 3.3
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        SweepWidth(0) = 2.9
                        SweepWidth(1) = 3.0
                        SweepWidth(2) = 3.1
                        SweepWidth(3) = 3.1
                    Else
                        ' The Else row at GOOD climbs 0.1 per band, from 3.6 to 3.9.
                        SweepWidth(0) = 3.6
                        SweepWidth(1) = 3.7
                        SweepWidth(2) = 3.8
                        SweepWidth(3) = 3.9
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        ' EXCELLENT on Platform 1 climbs 0.1 per band from 3.2 to 3.5. The Else
                        ' row reaches 4.0, 4.1, 4.2, 4.2; Target 11 is the first Raft block, in
                        ' code order, to reach 4.0.
                        SweepWidth(0) = 3.2
                        SweepWidth(1) = 3.3
                        SweepWidth(2) = 3.4
                        SweepWidth(3) = 3.5
                    Else
                        SweepWidth(0) = 4.0
                        SweepWidth(1) = 4.1
                        SweepWidth(2) = 4.2
                        SweepWidth(3) = 4.2
                    End If
            End Select
        End If
        'Boat 15m
        If Target = 12 Then
            ' Raft(12, 0, 5) gives 4.4, 4.5, 4.6, 4.7, rising by 0.1 per band.
            Select Case Vis
                Case 0 'Very poor
                    ' Very poor on Platform 1 is 0.5, 0.4, 0.3, 0.2, losing 0.1 each band. The
                    ' Else row, 0.6, 0.6, 0.5, 0.3, drops 0.2 in its last step.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.5
                        SweepWidth(1) = 0.4
                        SweepWidth(2) = 0.3
                        SweepWidth(3) = 0.2
                    Else
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.3
                    End If
                Case 1 'LOW OPTIMUM
                    ' LOW OPTIMUM on Platform 1 is 1.3, 1.4, 1.4, 1.4. The Else row is flat at
                    ' 1.7.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.3
                        SweepWidth(1) = 1.4
                        SweepWidth(2) = 1.4
                        SweepWidth(3) = 1.4
                    Else
                        SweepWidth(0) = 1.7
                        SweepWidth(1) = 1.7
                        SweepWidth(2) = 1.7
                        SweepWidth(3) = 1.7
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 1.9
                        SweepWidth(1) = 2.0
                        SweepWidth(2) = 2.0
                        SweepWidth(3) = 2.0
                    Else
                        SweepWidth(0) = 2.3
                        SweepWidth(1) = 2.4
                        SweepWidth(2) = 2.4
                        SweepWidth(3) = 2.5
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        ' HIGH OPTIMUM on Platform 1 rises 0.1 per band from 2.7 to 3.0. The Else
                        ' row, 3.3, 3.5, 3.5, 3.6, jumps 0.2 after band 0.
                        SweepWidth(0) = 2.7
                        SweepWidth(1) = 2.8
                        SweepWidth(2) = 2.9
                        SweepWidth(3) = 3.0
                    Else
                        SweepWidth(0) = 3.3
                        SweepWidth(1) = 3.5
                        SweepWidth(2) = 3.5
                        SweepWidth(3) = 3.6
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        ' Raft(12, 1, 4) gives 3.3, 3.4, 3.4, 3.5. The Else row gives 4.0 to 4.3
                        ' in steps of 0.1.
                        SweepWidth(0) = 3.3
                        SweepWidth(1) = 3.4
                        SweepWidth(2) = 3.4
                        SweepWidth(3) = 3.5
                    Else
                        SweepWidth(0) = 4.0
                        SweepWidth(1) = 4.1
                        SweepWidth(2) = 4.2
                        SweepWidth(3) = 4.3
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        ' EXCELLENT on Platform 1 rises 0.1 per band from 3.6 to 3.9, the same
                        ' shape as the Else row at this Vis.
                        SweepWidth(0) = 3.6
                        SweepWidth(1) = 3.7
                        SweepWidth(2) = 3.8
                        SweepWidth(3) = 3.9
                    Else
                        SweepWidth(0) = 4.4
                        SweepWidth(1) = 4.5
                        SweepWidth(2) = 4.6
                        SweepWidth(3) = 4.7
                    End If
            End Select
        End If
        'Boat 20m
        If Target = 13 Then
            ' Very poor band 3 is 0.4 in both columns, the only cell in Raft where the two columns
            ' are equal. LOW OPTIMUM on Platform 1 is flat at 1.5.
            Select Case Vis
                Case 0 'Very poor
                    ' Very poor on Platform 1 is 0.5, 0.4, 0.4, 0.4, flat after band 0. The Else
                    ' row, 0.6, 0.6, 0.5, 0.4, falls to the same 0.4 by band 3.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.5
                        SweepWidth(1) = 0.4
                        SweepWidth(2) = 0.4
                        SweepWidth(3) = 0.4
                    Else
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.4
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 1.5
                        SweepWidth(1) = 1.5
                        SweepWidth(2) = 1.5
                        SweepWidth(3) = 1.5
                    Else
                        ' The Else row at LOW OPTIMUM peaks in band 2: 1.8, 1.8, 1.9, 1.8.
                        SweepWidth(0) = 1.8
                        SweepWidth(1) = 1.8
                        SweepWidth(2) = 1.9
                        SweepWidth(3) = 1.8
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        ' OPTIMUM is 2.1, 2.2, 2.2, 2.2 on Platform 1 and 2.6, 2.7, 2.7, 2.7
                        ' otherwise. The gap is 0.5 in every band.
                        SweepWidth(0) = 2.1
                        SweepWidth(1) = 2.2
                        SweepWidth(2) = 2.2
                        SweepWidth(3) = 2.2
                    Else
                        SweepWidth(0) = 2.6
                        SweepWidth(1) = 2.7
                        SweepWidth(2) = 2.7
                        SweepWidth(3) = 2.7
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 3.2
                        SweepWidth(1) = 3.2
                        SweepWidth(2) = 3.3
                        SweepWidth(3) = 3.4
                    Else
                        SweepWidth(0) = 3.8
                        SweepWidth(1) = 3.9
                        SweepWidth(2) = 4.0
                        SweepWidth(3) = 4.0
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        ' Raft(13, 1, 4) gives 3.8, 3.9, 4.0, 4.0. These are the same four values
                        ' as the Else row at HIGH OPTIMUM.
                        SweepWidth(0) = 3.8
                        SweepWidth(1) = 3.9
                        SweepWidth(2) = 4.0
                        SweepWidth(3) = 4.0
                    Else
                        SweepWidth(0) = 4.6
                        SweepWidth(1) = 4.7
                        SweepWidth(2) = 4.8
                        SweepWidth(3) = 4.9
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 4.2
                        SweepWidth(1) = 4.3
                        SweepWidth(2) = 4.4
                        SweepWidth(3) = 4.5
                    Else
                        ' Raft(13, 0, 5) rises 0.1 per band from 5.1 to 5.4. Target 13 is the
                        ' first Raft block, in code order, with widths above 5.0.
                        SweepWidth(0) = 5.1
                        SweepWidth(1) = 5.2
                        SweepWidth(2) = 5.3
                        SweepWidth(3) = 5.4
                    End If
            End Select
        End If
        'Boat 30m
        If Target = 14 Then
            ' Raft(14, 1, 3) gives 3.4, 3.5, 3.6, 3.6. LOW OPTIMUM on Platform 1 is flat at 1.6.
            Select Case Vis
                Case 0 'Very poor
                    ' Very poor on Platform 1 gives 0.5, 0.4, 0.4, 0.3. The Else row gives 0.6,
                    ' 0.6, 0.5, 0.4.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.5
                        SweepWidth(1) = 0.4
                        SweepWidth(2) = 0.4
                        SweepWidth(3) = 0.3
                    Else
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.4
                    End If
                Case 1 'LOW OPTIMUM
                    ' LOW OPTIMUM matches Target 20 in Sail in both columns: flat 1.6 on Platform
                    ' 1, and 1.9, 1.9, 2.0, 1.9 otherwise.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.6
                        SweepWidth(1) = 1.6
                        SweepWidth(2) = 1.6
                        SweepWidth(3) = 1.6
                    Else
                        SweepWidth(0) = 1.9
                        SweepWidth(1) = 1.9
                        SweepWidth(2) = 2.0
                        SweepWidth(3) = 1.9
                    End If
                Case 2 'OPTIMUM
                    ' Raft(14, 1, 2) gives 2.3, 2.3, 2.4, 2.4. The Else row gives 2.7, 2.8, 2.9,
                    ' 2.9.
                    If Platform = 1 Then
                        SweepWidth(0) = 2.3
                        SweepWidth(1) = 2.3
                        SweepWidth(2) = 2.4
                        SweepWidth(3) = 2.4
                    Else
                        SweepWidth(0) = 2.7
                        SweepWidth(1) = 2.8
                        SweepWidth(2) = 2.9
                        SweepWidth(3) = 2.9
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 3.4
                        SweepWidth(1) = 3.5
                        SweepWidth(2) = 3.6
                        SweepWidth(3) = 3.6
                    Else
                        SweepWidth(0) = 4.1
                        SweepWidth(1) = 4.2
                        SweepWidth(2) = 4.3
                        SweepWidth(3) = 4.3
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        ' GOOD rises 0.1 per band in both columns: 4.1 to 4.4 on Platform 1 and
                        ' 5.0 to 5.3 otherwise.
                        SweepWidth(0) = 4.1
                        SweepWidth(1) = 4.2
                        SweepWidth(2) = 4.3
                        SweepWidth(3) = 4.4
                    Else
                        SweepWidth(0) = 5.0
                        SweepWidth(1) = 5.1
                        SweepWidth(2) = 5.2
                        SweepWidth(3) = 5.3
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        ' EXCELLENT on Platform 1 rises 0.1 per band from 4.6 to 4.9. These are
                        ' the largest Platform 1 widths in Raft.
                        SweepWidth(0) = 4.6
                        SweepWidth(1) = 4.7
                        SweepWidth(2) = 4.8
                        SweepWidth(3) = 4.9
                    Else
                        SweepWidth(0) = 5.6
                        SweepWidth(1) = 5.7
                        SweepWidth(2) = 5.6
                        SweepWidth(3) = 5.9
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This sub fills Target 15 to 19, the blocks commented as sailboats, not the boats in Raft.
    ''' Any other Target or a Vis outside 0 to 5 leaves SweepWidth unchanged.
    ''' </summary>
    Public Sub Boat(ByVal Target As Integer, ByVal Platform As Integer, ByVal Vis As Integer)
        'Sailboat less than 8m
        If Target = 15 Then
            ' Boat(15, 1, 4) gives 1.7, 1.8, 2.0, 2.0. The Else row at the same Vis gives 2.2,
            ' 2.3, 2.5, 2.6.
            Select Case Vis
                Case 0 'Very poor
                    ' The Very poor rows repeat those of Target 9 in Raft in both columns.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.4
                        SweepWidth(1) = 0.4
                        SweepWidth(2) = 0.3
                        SweepWidth(3) = 0.2
                    Else
                        SweepWidth(0) = 0.5
                        SweepWidth(1) = 0.5
                        SweepWidth(2) = 0.4
                        SweepWidth(3) = 0.3
                    End If
                Case 1 'LOW OPTIMUM
                    ' LOW OPTIMUM on Platform 1 is 0.9, 1.0, 1.0, 1.0, the same as LOW OPTIMUM for
                    ' Target 2 in LandTarget. The Else row is 1.2, 1.2, 1.3, 1.3.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.9
                        SweepWidth(1) = 1.0
                        SweepWidth(2) = 1.0
                        SweepWidth(3) = 1.0
                    Else
                        SweepWidth(0) = 1.2
                        SweepWidth(1) = 1.2
                        SweepWidth(2) = 1.3
                        SweepWidth(3) = 1.3
                    End If
                Case 2 'OPTIMUM
                    ' OPTIMUM on Platform 1 is 1.2, 1.3, 1.3, 1.3. That is exactly 0.3 above LOW
                    ' OPTIMUM in every band.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.2
                        SweepWidth(1) = 1.3
                        SweepWidth(2) = 1.3
                        SweepWidth(3) = 1.3
                    Else
                        SweepWidth(0) = 1.5
                        SweepWidth(1) = 1.6
                        SweepWidth(2) = 1.7
                        SweepWidth(3) = 1.7
                    End If
                Case 3 'HIGH OPTIMIMUM
                    ' HIGH OPTIMUM on Platform 1 jumps 0.2 from band 0 to band 1, 1.5 to 1.7. The
                    ' Else row climbs 1.9, 2.1, 2.2, 2.3.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.5
                        SweepWidth(1) = 1.7
                        SweepWidth(2) = 1.7
                        SweepWidth(3) = 1.8
                    Else
                        SweepWidth(0) = 1.9
                        SweepWidth(1) = 2.1
                        SweepWidth(2) = 2.2
                        SweepWidth(3) = 2.3
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        SweepWidth(0) = 1.7
                        SweepWidth(1) = 1.8
                        SweepWidth(2) = 2.0
                        SweepWidth(3) = 2.0
                    Else
                        SweepWidth(0) = 2.2
                        SweepWidth(1) = 2.3
                        SweepWidth(2) = 2.5
                        SweepWidth(3) = 2.6
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        ' EXCELLENT on Platform 1 gives 2.0, 2.0, 2.1, 2.2, 0.3 above GOOD in band
                        ' 0. The Else row adds only 0.1 in band 0 over GOOD, 2.3 against 2.2.
                        SweepWidth(0) = 2.0
                        SweepWidth(1) = 2.0
                        SweepWidth(2) = 2.1
                        SweepWidth(3) = 2.2
                    Else
                        SweepWidth(0) = 2.3
                        SweepWidth(1) = 2.5
                        SweepWidth(2) = 2.6
                        SweepWidth(3) = 2.7
                    End If
            End Select
        End If
        'Sailboat 8m
        If Target = 16 Then
            ' LOW OPTIMUM on Platform 1 is flat at 1.7. EXCELLENT on Platform 1 gives 4.8, 5.0,
            ' 5.1, 5.1.
            Select Case Vis
                Case 0 'Very poor
                    If Platform = 1 Then
                        ' Very poor gives 0.5, 0.5, 0.4, 0.3 on Platform 1 and 0.7, 0.7, 0.6, 0.4
                        ' otherwise.
                        SweepWidth(0) = 0.5
                        SweepWidth(1) = 0.5
                        SweepWidth(2) = 0.4
                        SweepWidth(3) = 0.3
                    Else
                        SweepWidth(0) = 0.7
                        SweepWidth(1) = 0.7
                        SweepWidth(2) = 0.6
                        SweepWidth(3) = 0.4
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 1.7
                        SweepWidth(1) = 1.7
                        SweepWidth(2) = 1.7
                        SweepWidth(3) = 1.7
                    Else
                        ' The Else row at LOW OPTIMUM is 2.0, 2.1, 2.1, 2.1. That is 0.3 or 0.4
                        ' above the flat 1.7 of Platform 1.
                        SweepWidth(0) = 2.0
                        SweepWidth(1) = 2.1
                        SweepWidth(2) = 2.1
                        SweepWidth(3) = 2.1
                    End If
                Case 2 'OPTIMUM
                    ' Boat(16, 5, 2) falls to the Else branch just as Platform 0 does, giving 2.9,
                    ' 3.0, 3.0, 3.0. Platform 1 gives 2.4, 2.5, 2.5, 2.5.
                    If Platform = 1 Then
                        SweepWidth(0) = 2.4
                        SweepWidth(1) = 2.5
                        SweepWidth(2) = 2.5
                        SweepWidth(3) = 2.5
                    Else
                        SweepWidth(0) = 2.9
                        SweepWidth(1) = 3.0
                        SweepWidth(2) = 3.0
                        SweepWidth(3) = 3.0
                    End If
                Case 3 'HIGH OPTIMIMUM
                    ' HIGH OPTIMUM on Platform 1 is 3.6, 3.7, 3.7, 3.8. Band 0 is 1.2 above
                    ' OPTIMUM.
                    If Platform = 1 Then
                        SweepWidth(0) = 3.6
                        SweepWidth(1) = 3.7
                        SweepWidth(2) = 3.7
                        SweepWidth(3) = 3.8
                    Else
                        SweepWidth(0) = 4.3
                        SweepWidth(1) = 4.4
                        SweepWidth(2) = 4.5
                        SweepWidth(3) = 4.5
                    End If
                Case 4 'GOOD
                    ' GOOD rises 0.1 per band in both columns: 4.3 to 4.6 and 5.2 to 5.5.
                    If Platform = 1 Then
                        SweepWidth(0) = 4.3
                        SweepWidth(1) = 4.4
                        SweepWidth(2) = 4.5
                        SweepWidth(3) = 4.6
                    Else
                        SweepWidth(0) = 5.2
                        SweepWidth(1) = 5.3
                        SweepWidth(2) = 5.4
                        SweepWidth(3) = 5.5
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 4.8
                        SweepWidth(1) = 5.0
                        SweepWidth(2) = 5.1
                        SweepWidth(3) = 5.1
                    Else
                        ' The Else row at EXCELLENT jumps 0.2 from band 1 to band 2, 5.9 to 6.1,
                        ' then holds at 6.1.
                        SweepWidth(0) = 5.8
                        SweepWidth(1) = 5.9
                        SweepWidth(2) = 6.1
                        SweepWidth(3) = 6.1
                    End If
            End Select
        End If
        'Sailboat 12m
        If Target = 17 Then
            ' Widths climb steeply with Vis. On Platform 1, band 0 goes 0.6, 2.1, 3.3, 5.3, 6.7,
            ' 7.7 from Vis 0 to 5.
            Select Case Vis
                Case 0 'Very poor
                    ' The Very poor rows are identical in both columns to Target 21 in Sail: 0.6,
                    ' 0.5, 0.5, 0.3 and 0.8, 0.7, 0.6, 0.5.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.5
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.3
                    Else
                        SweepWidth(0) = 0.8
                        SweepWidth(1) = 0.7
                        SweepWidth(2) = 0.6
                        SweepWidth(3) = 0.5
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 2.1
                        SweepWidth(1) = 2.2
                        SweepWidth(2) = 2.2
                        SweepWidth(3) = 2.2
                    Else
                        ' The Else row at LOW OPTIMUM is 2.5, 2.6, 2.6, 2.6. That is 0.4 above
                        ' Platform 1 in every band.
                        SweepWidth(0) = 2.5
                        SweepWidth(1) = 2.6
                        SweepWidth(2) = 2.6
                        SweepWidth(3) = 2.6
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 3.3
                        SweepWidth(1) = 3.4
                        SweepWidth(2) = 3.4
                        SweepWidth(3) = 3.4
                    Else
                        ' The Else row at OPTIMUM is 3.9, 3.9, 4.0, 4.0. Platform 1 gives 3.3,
                        ' 3.4, 3.4, 3.4.
                        SweepWidth(0) = 3.9
                        SweepWidth(1) = 3.9
                        SweepWidth(2) = 4.0
                        SweepWidth(3) = 4.0
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 5.3
                        SweepWidth(1) = 5.4
                        SweepWidth(2) = 5.5
                        SweepWidth(3) = 5.5
                    Else
                        ' Boat(17, 0, 3) gives 6.2, 6.3, 6.3, 6.4. Band 0 is 0.9 above Platform 1.
                        SweepWidth(0) = 6.2
                        SweepWidth(1) = 6.3
                        SweepWidth(2) = 6.3
                        SweepWidth(3) = 6.4
                    End If
                Case 4 'GOOD
                    ' GOOD gives 6.7, 6.8, 6.8, 6.9 on Platform 1 and 7.8, 7.9, 7.9, 8.0
                    ' otherwise. The gap is 1.1 in every band.
                    If Platform = 1 Then
                        SweepWidth(0) = 6.7
                        SweepWidth(1) = 6.8
                        SweepWidth(2) = 6.8
                        SweepWidth(3) = 6.9
                    Else
                        SweepWidth(0) = 7.8
                        SweepWidth(1) = 7.9
                        SweepWidth(2) = 7.9
                        SweepWidth(3) = 8.0
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 7.7
                        SweepWidth(1) = 7.8
                        SweepWidth(2) = 7.9
                        SweepWidth(3) = 8.0
                    Else
                        ' The Else row at EXCELLENT rises 0.1 per band from 9.0 to 9.3, just as
                        ' Platform 1 rises from 7.7 to 8.0.
                        SweepWidth(0) = 9.0
                        SweepWidth(1) = 9.1
                        SweepWidth(2) = 9.2
                        SweepWidth(3) = 9.3
                    End If
            End Select
        End If
        'Sailboat 24m
        If Target = 18 Then
            ' LOW OPTIMUM falls slightly with band in both columns: 2.7, 2.7, 2.6, 2.6 and 3.1,
            ' 3.1, 3.1, 3.0. OPTIMUM on Platform 1 is flat at 4.5.
            Select Case Vis
                Case 0 'Very poor
                    ' The Very poor rows match Target 23 in Sail in both columns: 0.6, 0.6, 0.5,
                    ' 0.4 and 0.8, 0.7, 0.7, 0.5.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.4
                    Else
                        SweepWidth(0) = 0.8
                        SweepWidth(1) = 0.7
                        SweepWidth(2) = 0.7
                        SweepWidth(3) = 0.5
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 2.7
                        SweepWidth(1) = 2.7
                        SweepWidth(2) = 2.6
                        SweepWidth(3) = 2.6
                    Else
                        SweepWidth(0) = 3.1
                        SweepWidth(1) = 3.1
                        SweepWidth(2) = 3.1
                        SweepWidth(3) = 3.0
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 4.5
                        SweepWidth(1) = 4.5
                        SweepWidth(2) = 4.5
                        SweepWidth(3) = 4.5
                    Else
                        ' The Else row at OPTIMUM is 5.1, 5.2, 5.2, 5.2. That is 0.6 or 0.7 above
                        ' Platform 1's flat 4.5.
                        SweepWidth(0) = 5.1
                        SweepWidth(1) = 5.2
                        SweepWidth(2) = 5.2
                        SweepWidth(3) = 5.2
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        ' HIGH OPTIMUM on Platform 1 moves band 0 from 4.5 to 8.1. This 3.6 step
                        ' is the steepest between neighbouring Vis rows in this target's Platform
                        ' 1 column.
                        SweepWidth(0) = 8.1
                        SweepWidth(1) = 8.2
                        SweepWidth(2) = 8.2
                        SweepWidth(3) = 8.3
                    Else
                        SweepWidth(0) = 9.2
                        SweepWidth(1) = 9.2
                        SweepWidth(2) = 9.3
                        SweepWidth(3) = 9.3
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        ' GOOD gives 10.9, 10.9, 11.0, 11.0 on Platform 1 and 12.3, 12.3, 12.4,
                        ' 12.4 otherwise. In code order it is the first Boat row to pass 10.
                        SweepWidth(0) = 10.9
                        SweepWidth(1) = 10.9
                        SweepWidth(2) = 11.0
                        SweepWidth(3) = 11.0
                    Else
                        SweepWidth(0) = 12.3
                        SweepWidth(1) = 12.3
                        SweepWidth(2) = 12.4
                        SweepWidth(3) = 12.4
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 13.1
                        SweepWidth(1) = 13.1
                        SweepWidth(2) = 13.2
                        SweepWidth(3) = 13.3
                    Else
                        ' Boat(18, 0, 5) gives 14.7, 14.8, 14.8, 14.9.
                        SweepWidth(0) = 14.7
                        SweepWidth(1) = 14.8
                        SweepWidth(2) = 14.8
                        SweepWidth(3) = 14.9
                    End If
            End Select
        End If
        'Sailboat 36m
        If Target = 19 Then
            ' HIGH OPTIMUM on Platform 1 is flat at 9.8. OPTIMUM on Platform 1 peaks in the middle
            ' bands at 5.0, 5.1, 5.1, 5.0.
            Select Case Vis
                Case 0 'Very poor
                    ' The same Very poor rows, 0.6, 0.6, 0.5, 0.4 and 0.8, 0.8, 0.7, 0.5, are used
                    ' by Targets 24 and 25 in Sail and by Targets 26 and 27 in Ship.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.4
                    Else
                        SweepWidth(0) = 0.8
                        SweepWidth(1) = 0.8
                        SweepWidth(2) = 0.7
                        SweepWidth(3) = 0.5
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 2.8
                        SweepWidth(1) = 2.8
                        SweepWidth(2) = 2.8
                        SweepWidth(3) = 2.8
                    Else
                        ' The Else row at LOW OPTIMUM falls in the last two bands: 3.3, 3.3, 3.2,
                        ' 3.2. Platform 1 is flat at 2.8.
                        SweepWidth(0) = 3.3
                        SweepWidth(1) = 3.3
                        SweepWidth(2) = 3.2
                        SweepWidth(3) = 3.2
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 5.0
                        SweepWidth(1) = 5.1
                        SweepWidth(2) = 5.1
                        SweepWidth(3) = 5.0
                    Else
                        ' The Else row at OPTIMUM is flat at 5.7. That is 0.6 or 0.7 above the
                        ' Platform 1 row.
                        SweepWidth(0) = 5.7
                        SweepWidth(1) = 5.7
                        SweepWidth(2) = 5.7
                        SweepWidth(3) = 5.7
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 9.8
                        SweepWidth(1) = 9.8
                        SweepWidth(2) = 9.8
                        SweepWidth(3) = 9.8
                    Else
                        ' Boat(19, 0, 3) gives 10.8, 10.9, 10.9, 10.9. That is 1.0 or 1.1 above
                        ' the flat 9.8 of Platform 1.
                        SweepWidth(0) = 10.8
                        SweepWidth(1) = 10.9
                        SweepWidth(2) = 10.9
                        SweepWidth(3) = 10.9
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        ' GOOD on Platform 1 is 13.5, 13.6, 13.6, 13.6. The Else row is 15.0,
                        ' 15.0, 15.1, 15.1.
                        SweepWidth(0) = 13.5
                        SweepWidth(1) = 13.6
                        SweepWidth(2) = 13.6
                        SweepWidth(3) = 13.6
                    Else
                        SweepWidth(0) = 15.0
                        SweepWidth(1) = 15.0
                        SweepWidth(2) = 15.1
                        SweepWidth(3) = 15.1
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 16.7
                        SweepWidth(1) = 16.7
                        SweepWidth(2) = 16.7
                        SweepWidth(3) = 16.8
                    Else
                        ' Boat(19, 0, 5) gives 18.4, 18.5, 18.5, 18.5, the largest widths in Boat.
                        SweepWidth(0) = 18.4
                        SweepWidth(1) = 18.5
                        SweepWidth(2) = 18.5
                        SweepWidth(3) = 18.5
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This sub fills Target 20 to 25, the blocks commented as ships by length, not sailboats. Any
    ''' other Target or a Vis outside 0 to 5 leaves SweepWidth unchanged.
    ''' </summary>
    Public Sub Sail(ByVal Target As Integer, ByVal Platform As Integer, ByVal Vis As Integer)
        'Ship 100m
        If Target = 20 Then
            ' HIGH OPTIMUM rises by 0.1 per band in both columns: 3.2 to 3.5 and 3.9 to 4.2.
            Select Case Vis
                Case 0 'Very poor
                    ' Very poor gives 0.5, 0.5, 0.4, 0.3 on Platform 1 and 0.7, 0.6, 0.6, 0.4
                    ' otherwise.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.5
                        SweepWidth(1) = 0.5
                        SweepWidth(2) = 0.4
                        SweepWidth(3) = 0.3
                    Else
                        SweepWidth(0) = 0.7
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.6
                        SweepWidth(3) = 0.4
                    End If
                Case 1 'LOW OPTIMUM
                    ' Sail(20, 1, 1) gives 1.6 in every entry. The Else row at this Vis peaks in
                    ' band 2 at 2.0.
                    If Platform = 1 Then
                        SweepWidth(0) = 1.6
                        SweepWidth(1) = 1.6
                        SweepWidth(2) = 1.6
                        SweepWidth(3) = 1.6
                    Else
                        SweepWidth(0) = 1.9
                        SweepWidth(1) = 1.9
                        SweepWidth(2) = 2.0
                        SweepWidth(3) = 1.9
                    End If
                Case 2 'OPTIMUM
                    ' OPTIMUM gives 2.2, 2.3, 2.3, 2.3 on Platform 1 and 2.7, 2.8, 2.8, 2.8
                    ' otherwise. The gap is 0.5 in every band.
                    If Platform = 1 Then
                        SweepWidth(0) = 2.2
                        SweepWidth(1) = 2.3
                        SweepWidth(2) = 2.3
                        SweepWidth(3) = 2.3
                    Else
                        SweepWidth(0) = 2.7
                        SweepWidth(1) = 2.8
                        SweepWidth(2) = 2.8
                        SweepWidth(3) = 2.8
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 3.2
                        SweepWidth(1) = 3.3
                        SweepWidth(2) = 3.4
                        SweepWidth(3) = 3.5
                    Else
                        SweepWidth(0) = 3.9
                        SweepWidth(1) = 4.0
                        SweepWidth(2) = 4.1
                        SweepWidth(3) = 4.2
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        ' GOOD on Platform 1 is 3.9, 4.0, 4.1, 4.1. The Else row climbs 0.1 per
                        ' band from 4.7 to 5.0.
                        SweepWidth(0) = 3.9
                        SweepWidth(1) = 4.0
                        SweepWidth(2) = 4.1
                        SweepWidth(3) = 4.1
                    Else
                        SweepWidth(0) = 4.7
                        SweepWidth(1) = 4.8
                        SweepWidth(2) = 4.9
                        SweepWidth(3) = 5.0
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 4.3
                        SweepWidth(1) = 4.4
                        SweepWidth(2) = 4.5
                        SweepWidth(3) = 4.5
                    Else
                        ' Sail(20, 0, 5) gives 5.2, 5.4, 5.5, 5.6, jumping 0.2 after band 0.
                        SweepWidth(0) = 5.2
                        SweepWidth(1) = 5.4
                        SweepWidth(2) = 5.5
                        SweepWidth(3) = 5.6
                    End If
            End Select
        End If
        '100m+
        If Target = 21 Then
            ' Very poor on Platform 1 gives 0.6, 0.5, 0.5, 0.3. Sail(21, 0, 4) gives 7.1, 7.3,
            ' 7.4, 7.5.
            Select Case Vis
                Case 0 'Very poor
                    If Platform = 1 Then
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.5
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.3
                    Else
                        SweepWidth(0) = 0.8
                        SweepWidth(1) = 0.7
                        SweepWidth(2) = 0.6
                        SweepWidth(3) = 0.5
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        ' LOW OPTIMUM gives 2.0, 2.1, 2.1, 2.1 on Platform 1 and 2.4, 2.5, 2.5,
                        ' 2.5 otherwise. The gap is 0.4 in every band.
                        SweepWidth(0) = 2.0
                        SweepWidth(1) = 2.1
                        SweepWidth(2) = 2.1
                        SweepWidth(3) = 2.1
                    Else
                        SweepWidth(0) = 2.4
                        SweepWidth(1) = 2.5
                        SweepWidth(2) = 2.5
                        SweepWidth(3) = 2.5
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        ' OPTIMUM on Platform 1 is 3.1, 3.2, 3.2, 3.3. The Else row is 3.7, 3.7,
                        ' 3.8, 3.8.
                        SweepWidth(0) = 3.1
                        SweepWidth(1) = 3.2
                        SweepWidth(2) = 3.2
                        SweepWidth(3) = 3.3
                    Else
                        SweepWidth(0) = 3.7
                        SweepWidth(1) = 3.7
                        SweepWidth(2) = 3.8
                        SweepWidth(3) = 3.8
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        ' HIGH OPTIMUM rises by exactly 0.1 per band in both columns: 4.9 to 5.2
                        ' and 5.7 to 6.0.
                        SweepWidth(0) = 4.9
                        SweepWidth(1) = 5.0
                        SweepWidth(2) = 5.1
                        SweepWidth(3) = 5.2
                    Else
                        SweepWidth(0) = 5.7
                        SweepWidth(1) = 5.8
                        SweepWidth(2) = 5.9
                        SweepWidth(3) = 6.0
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        SweepWidth(0) = 6.1
                        SweepWidth(1) = 6.2
                        SweepWidth(2) = 6.3
                        SweepWidth(3) = 6.4
                    Else
                        SweepWidth(0) = 7.1
                        SweepWidth(1) = 7.3
                        SweepWidth(2) = 7.4
                        SweepWidth(3) = 7.5
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 7.0
                        SweepWidth(1) = 7.1
                        SweepWidth(2) = 7.2
                        SweepWidth(3) = 7.3
                    Else
                        ' Sail(21, 0, 5) gives 8.2, 8.3, 8.4, 8.6. The last band jumps 0.2.
                        SweepWidth(0) = 8.2
                        SweepWidth(1) = 8.3
                        SweepWidth(2) = 8.4
                        SweepWidth(3) = 8.6
                    End If
            End Select
        End If
        '150m+
        If Target = 22 Then
            ' OPTIMUM is flat in both columns, at 4.3 and 4.9. The Else column at LOW OPTIMUM is
            ' flat at 3.0.
            Select Case Vis
                Case 0 'Very poor
                    ' Very poor is 0.6, 0.6, 0.5, 0.4 on Platform 1 and 0.8, 0.7, 0.6, 0.5
                    ' otherwise.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.4
                    Else
                        SweepWidth(0) = 0.8
                        SweepWidth(1) = 0.7
                        SweepWidth(2) = 0.6
                        SweepWidth(3) = 0.5
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        ' LOW OPTIMUM on Platform 1 drops only in band 3: 2.6, 2.6, 2.6, 2.5.
                        SweepWidth(0) = 2.6
                        SweepWidth(1) = 2.6
                        SweepWidth(2) = 2.6
                        SweepWidth(3) = 2.5
                    Else
                        SweepWidth(0) = 3.0
                        SweepWidth(1) = 3.0
                        SweepWidth(2) = 3.0
                        SweepWidth(3) = 3.0
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 4.3
                        SweepWidth(1) = 4.3
                        SweepWidth(2) = 4.3
                        SweepWidth(3) = 4.3
                    Else
                        SweepWidth(0) = 4.9
                        SweepWidth(1) = 4.9
                        SweepWidth(2) = 4.9
                        SweepWidth(3) = 4.9
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 7.6
                        SweepWidth(1) = 7.6
                        SweepWidth(2) = 7.6
                        SweepWidth(3) = 7.7
                    Else
                        ' The Else row at HIGH OPTIMUM jumps 0.3 from band 0 to band 1, 8.3 to
                        ' 8.6. Platform 1 is 7.6, 7.6, 7.6, 7.7.
                        SweepWidth(0) = 8.3
                        SweepWidth(1) = 8.6
                        SweepWidth(2) = 8.7
                        SweepWidth(3) = 8.7
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        ' GOOD on Platform 1 is 10.0, 10.0, 10.1, 10.1. In code order it is the
                        ' first Sail row to reach 10.
                        SweepWidth(0) = 10.0
                        SweepWidth(1) = 10.0
                        SweepWidth(2) = 10.1
                        SweepWidth(3) = 10.1
                    Else
                        SweepWidth(0) = 11.3
                        SweepWidth(1) = 11.4
                        SweepWidth(2) = 11.4
                        SweepWidth(3) = 11.4
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 11.9
                        SweepWidth(1) = 12.0
                        SweepWidth(2) = 12.0
                        SweepWidth(3) = 12.1
                    Else
                        ' Sail(22, 0, 5) gives 13.5, 13.5, 13.6, 13.6. Platform 1 gives 11.9,
                        ' 12.0, 12.0, 12.1.
                        SweepWidth(0) = 13.5
                        SweepWidth(1) = 13.5
                        SweepWidth(2) = 13.6
                        SweepWidth(3) = 13.6
                    End If
            End Select
        End If
        '200m+
        If Target = 23 Then
            ' LOW OPTIMUM is flat in both columns, at 2.7 and 3.1. Sail(23, 1, 5) gives 13.7,
            ' 13.7, 13.8, 13.9.
            Select Case Vis
                Case 0 'Very poor
                    ' The Very poor rows match Target 18 in Boat in both columns.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.4
                    Else
                        SweepWidth(0) = 0.8
                        SweepWidth(1) = 0.7
                        SweepWidth(2) = 0.7
                        SweepWidth(3) = 0.5
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 2.7
                        SweepWidth(1) = 2.7
                        SweepWidth(2) = 2.7
                        SweepWidth(3) = 2.7
                    Else
                        SweepWidth(0) = 3.1
                        SweepWidth(1) = 3.1
                        SweepWidth(2) = 3.1
                        SweepWidth(3) = 3.1
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        ' OPTIMUM on Platform 1 is flat at 4.6. The Else row is 5.2, 5.3, 5.3,
                        ' 5.3.
                        SweepWidth(0) = 4.6
                        SweepWidth(1) = 4.6
                        SweepWidth(2) = 4.6
                        SweepWidth(3) = 4.6
                    Else
                        SweepWidth(0) = 5.2
                        SweepWidth(1) = 5.3
                        SweepWidth(2) = 5.3
                        SweepWidth(3) = 5.3
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        ' HIGH OPTIMUM gives 8.4, 8.5, 8.5, 8.6 on Platform 1 and 9.5, 9.5, 9.6,
                        ' 9.6 otherwise.
                        SweepWidth(0) = 8.4
                        SweepWidth(1) = 8.5
                        SweepWidth(2) = 8.5
                        SweepWidth(3) = 8.6
                    Else
                        SweepWidth(0) = 9.5
                        SweepWidth(1) = 9.5
                        SweepWidth(2) = 9.6
                        SweepWidth(3) = 9.6
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        SweepWidth(0) = 11.3
                        SweepWidth(1) = 11.4
                        SweepWidth(2) = 11.4
                        SweepWidth(3) = 11.5
                    Else
                        ' The Else row at GOOD gives 12.7, 12.8, 12.8, 12.9. Platform 1 gives
                        ' 11.3, 11.4, 11.4, 11.5.
                        SweepWidth(0) = 12.7
                        SweepWidth(1) = 12.8
                        SweepWidth(2) = 12.8
                        SweepWidth(3) = 12.9
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 13.7
                        SweepWidth(1) = 13.7
                        SweepWidth(2) = 13.8
                        SweepWidth(3) = 13.9
                    Else
                        ' Sail(23, 0, 5) gives 15.3, 15.4, 15.5, 15.5.
                        SweepWidth(0) = 15.3
                        SweepWidth(1) = 15.4
                        SweepWidth(2) = 15.5
                        SweepWidth(3) = 15.5
                    End If
            End Select
        End If
        '300m+
        If Target = 24 Then
            ' OPTIMUM on Platform 1 is flat at 4.9. The Else row at that Vis is 5.5, 5.6, 5.6,
            ' 5.6.
            Select Case Vis
                Case 0 'Very poor
                    If Platform = 1 Then
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.4
                    Else
                        SweepWidth(0) = 0.8
                        SweepWidth(1) = 0.8
                        SweepWidth(2) = 0.7
                        SweepWidth(3) = 0.5
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        ' LOW OPTIMUM on Platform 1 is 2.8, 2.8, 2.8, 2.7. The Else row is flat at
                        ' 3.2.
                        SweepWidth(0) = 2.8
                        SweepWidth(1) = 2.8
                        SweepWidth(2) = 2.8
                        SweepWidth(3) = 2.7
                    Else
                        SweepWidth(0) = 3.2
                        SweepWidth(1) = 3.2
                        SweepWidth(2) = 3.2
                        SweepWidth(3) = 3.2
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 4.9
                        SweepWidth(1) = 4.9
                        SweepWidth(2) = 4.9
                        SweepWidth(3) = 4.9
                    Else
                        SweepWidth(0) = 5.5
                        SweepWidth(1) = 5.6
                        SweepWidth(2) = 5.6
                        SweepWidth(3) = 5.6
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        ' HIGH OPTIMUM gives 9.3, 9.3, 9.4, 9.4 on Platform 1 and 10.4, 10.4,
                        ' 10.4, 10.5 otherwise.
                        SweepWidth(0) = 9.3
                        SweepWidth(1) = 9.3
                        SweepWidth(2) = 9.4
                        SweepWidth(3) = 9.4
                    Else
                        SweepWidth(0) = 10.4
                        SweepWidth(1) = 10.4
                        SweepWidth(2) = 10.4
                        SweepWidth(3) = 10.5
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        ' Sail(24, 1, 4) gives 12.7, 12.8, 12.8, 12.9. These are the same four
                        ' values as Target 23's Else row at GOOD.
                        SweepWidth(0) = 12.7
                        SweepWidth(1) = 12.8
                        SweepWidth(2) = 12.8
                        SweepWidth(3) = 12.9
                    Else
                        SweepWidth(0) = 14.1
                        SweepWidth(1) = 14.2
                        SweepWidth(2) = 14.3
                        SweepWidth(3) = 14.3
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 15.5
                        SweepWidth(1) = 15.6
                        SweepWidth(2) = 15.7
                        SweepWidth(3) = 15.7
                    Else
                        ' EXCELLENT gives 15.5, 15.6, 15.7, 15.7 on Platform 1 and 17.3, 17.3,
                        ' 17.4, 17.4 otherwise.
                        SweepWidth(0) = 17.3
                        SweepWidth(1) = 17.3
                        SweepWidth(2) = 17.4
                        SweepWidth(3) = 17.4
                    End If
            End Select
        End If
        '400m+
        If Target = 25 Then
            ' OPTIMUM is flat in both columns, at 5.1 and 5.7. LOW OPTIMUM on Platform 1 is flat
            ' at 2.8.
            Select Case Vis
                Case 0 'Very poor
                    If Platform = 1 Then
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.4
                    Else
                        SweepWidth(0) = 0.8
                        SweepWidth(1) = 0.8
                        SweepWidth(2) = 0.7
                        SweepWidth(3) = 0.5
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 2.8
                        SweepWidth(1) = 2.8
                        SweepWidth(2) = 2.8
                        SweepWidth(3) = 2.8
                    Else
                        ' The Else row at LOW OPTIMUM falls only in band 3: 3.3, 3.3, 3.3, 3.2.
                        SweepWidth(0) = 3.3
                        SweepWidth(1) = 3.3
                        SweepWidth(2) = 3.3
                        SweepWidth(3) = 3.2
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 5.1
                        SweepWidth(1) = 5.1
                        SweepWidth(2) = 5.1
                        SweepWidth(3) = 5.1
                    Else
                        SweepWidth(0) = 5.7
                        SweepWidth(1) = 5.7
                        SweepWidth(2) = 5.7
                        SweepWidth(3) = 5.7
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        ' HIGH OPTIMUM on Platform 1 crosses 10 in band 2: 9.9, 9.9, 10.0, 10.0.
                        ' The Else row is 11.0, 11.0, 11.1, 11.1.
                        SweepWidth(0) = 9.9
                        SweepWidth(1) = 9.9
                        SweepWidth(2) = 10.0
                        SweepWidth(3) = 10.0
                    Else
                        SweepWidth(0) = 11.0
                        SweepWidth(1) = 11.0
                        SweepWidth(2) = 11.1
                        SweepWidth(3) = 11.1
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        ' GOOD gives 13.7, 13.8, 13.8, 13.9 on Platform 1 and 15.2, 15.3, 15.3,
                        ' 15.4 otherwise.
                        SweepWidth(0) = 13.7
                        SweepWidth(1) = 13.8
                        SweepWidth(2) = 13.8
                        SweepWidth(3) = 13.9
                    Else
                        SweepWidth(0) = 15.2
                        SweepWidth(1) = 15.3
                        SweepWidth(2) = 15.3
                        SweepWidth(3) = 15.4
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 17.0
                        SweepWidth(1) = 17.0
                        SweepWidth(2) = 17.1
                        SweepWidth(3) = 17.1
                    Else
                        ' Sail(25, 0, 5) gives 18.7, 18.8, 18.8, 18.9, the largest widths in Sail.
                        SweepWidth(0) = 18.7
                        SweepWidth(1) = 18.8
                        SweepWidth(2) = 18.8
                        SweepWidth(3) = 18.9
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This sub fills Target 26 to 28, which carry no label comments. Any other Target or a Vis
    ''' outside 0 to 5 leaves SweepWidth unchanged. Target 28 with Vis 5 and a Platform other than 1
    ''' gives 29.8, the largest width in the module.
    ''' </summary>
    Public Sub Ship(ByVal Target As Integer, ByVal Platform As Integer, ByVal Vis As Integer)
        ' Targets 26 to 28 are separate Ifs, as in Raft, Boat and Sail. Each block writes all four
        ' entries for any Vis from 0 to 5 and any Platform, because the Else column catches every
        ' Platform other than 1.
        If Target = 26 Then
            ' On Platform 1, every row except Very poor and GOOD is flat across bands: 2.9, 5.4,
            ' 11.1 and 20.1. GOOD gives 15.9, 15.9, 16.0, 16.0.
            Select Case Vis
                Case 0 'Very poor
                    ' The Very poor rows are shared with Target 19 in Boat, Targets 24 and 25 in
                    ' Sail, and Target 27 below.
                    If Platform = 1 Then
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.4
                    Else
                        SweepWidth(0) = 0.8
                        SweepWidth(1) = 0.8
                        SweepWidth(2) = 0.7
                        SweepWidth(3) = 0.5
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 2.9
                        SweepWidth(1) = 2.9
                        SweepWidth(2) = 2.9
                        SweepWidth(3) = 2.9
                    Else
                        ' The Else row at LOW OPTIMUM falls after band 1: 3.4, 3.4, 3.3, 3.3.
                        ' Platform 1 is flat at 2.9.
                        SweepWidth(0) = 3.4
                        SweepWidth(1) = 3.4
                        SweepWidth(2) = 3.3
                        SweepWidth(3) = 3.3
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 5.4
                        SweepWidth(1) = 5.4
                        SweepWidth(2) = 5.4
                        SweepWidth(3) = 5.4
                    Else
                        ' The Else row is flat at 6.0 for OPTIMUM and at 12.2 for HIGH OPTIMUM. So
                        ' Ship(26, 0, 2) and Ship(26, 0, 3) each give one value in every entry.
                        SweepWidth(0) = 6.0
                        SweepWidth(1) = 6.0
                        SweepWidth(2) = 6.0
                        SweepWidth(3) = 6.0
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 11.1
                        SweepWidth(1) = 11.1
                        SweepWidth(2) = 11.1
                        SweepWidth(3) = 11.1
                    Else
                        SweepWidth(0) = 12.2
                        SweepWidth(1) = 12.2
                        SweepWidth(2) = 12.2
                        SweepWidth(3) = 12.2
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        SweepWidth(0) = 15.9
                        SweepWidth(1) = 15.9
                        SweepWidth(2) = 16.0
                        SweepWidth(3) = 16.0
                    Else
                        ' The Else row at GOOD gives 17.4, 17.4, 17.5, 17.5, 1.5 above Platform 1
                        ' in every band.
                        SweepWidth(0) = 17.4
                        SweepWidth(1) = 17.4
                        SweepWidth(2) = 17.5
                        SweepWidth(3) = 17.5
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 20.1
                        SweepWidth(1) = 20.1
                        SweepWidth(2) = 20.1
                        SweepWidth(3) = 20.1
                    Else
                        ' Ship(26, 0, 5) gives 21.9, 21.9, 22.0, 22.0. That is 1.8 or 1.9 above
                        ' Platform 1's flat 20.1.
                        SweepWidth(0) = 21.9
                        SweepWidth(1) = 21.9
                        SweepWidth(2) = 22.0
                        SweepWidth(3) = 22.0
                    End If
            End Select
        End If
        ' Target 27 is never below Target 26 in any cell. For example, OPTIMUM on Platform 1 is
        ' 5.7 against 5.4, and the two targets' Very poor rows are equal.
        If Target = 27 Then
            ' From LOW OPTIMUM to EXCELLENT, all four bands are equal in both columns. For
            ' example, Ship(27, 1, 3) gives 12.5 in every entry. Only the Very poor rows vary with
            ' band.
            Select Case Vis
                Case 0 'Very poor
                    If Platform = 1 Then
                        SweepWidth(0) = 0.6
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.5
                        SweepWidth(3) = 0.4
                    Else
                        SweepWidth(0) = 0.8
                        SweepWidth(1) = 0.8
                        SweepWidth(2) = 0.7
                        SweepWidth(3) = 0.5
                    End If
                Case 1 'LOW OPTIMUM
                    ' LOW OPTIMUM is 3.0 on Platform 1 and 3.4 otherwise, in every band.
                    If Platform = 1 Then
                        SweepWidth(0) = 3.0
                        SweepWidth(1) = 3.0
                        SweepWidth(2) = 3.0
                        SweepWidth(3) = 3.0
                    Else
                        SweepWidth(0) = 3.4
                        SweepWidth(1) = 3.4
                        SweepWidth(2) = 3.4
                        SweepWidth(3) = 3.4
                    End If
                Case 2 'OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 5.7
                        SweepWidth(1) = 5.7
                        SweepWidth(2) = 5.7
                        SweepWidth(3) = 5.7
                    Else
                        SweepWidth(0) = 6.3
                        SweepWidth(1) = 6.3
                        SweepWidth(2) = 6.3
                        SweepWidth(3) = 6.3
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 12.5
                        SweepWidth(1) = 12.5
                        SweepWidth(2) = 12.5
                        SweepWidth(3) = 12.5
                    Else
                        SweepWidth(0) = 13.6
                        SweepWidth(1) = 13.6
                        SweepWidth(2) = 13.6
                        SweepWidth(3) = 13.6
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        ' Ship(27, 1, 4) gives 18.9 in every entry. The Else row gives 20.4.
                        SweepWidth(0) = 18.9
                        SweepWidth(1) = 18.9
                        SweepWidth(2) = 18.9
                        SweepWidth(3) = 18.9
                    Else
                        SweepWidth(0) = 20.4
                        SweepWidth(1) = 20.4
                        SweepWidth(2) = 20.4
                        SweepWidth(3) = 20.4
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 24.7
                        SweepWidth(1) = 24.7
                        SweepWidth(2) = 24.7
                        SweepWidth(3) = 24.7
                    Else
                        ' EXCELLENT gives 24.7 on Platform 1 and 26.6 otherwise, in every entry.
                        SweepWidth(0) = 26.6
                        SweepWidth(1) = 26.6
                        SweepWidth(2) = 26.6
                        SweepWidth(3) = 26.6
                    End If
            End Select
        End If
        ' Target 28 is never below Target 27 in any cell. LOW OPTIMUM on Platform 1 is 3.0 in
        ' both, while EXCELLENT on Platform 1 rises from 24.7 to 27.9.
        If Target = 28 Then
            ' Very poor on Platform 1 starts at 0.7, the highest Very poor Platform 1 cell in the
            ' module. EXCELLENT is flat in both columns, at 27.9 and 29.8.
            Select Case Vis
                Case 0 'Very poor
                    If Platform = 1 Then
                        SweepWidth(0) = 0.7
                        SweepWidth(1) = 0.6
                        SweepWidth(2) = 0.6
                        SweepWidth(3) = 0.5
                    Else
                        ' The Else row at Very poor is 0.8, 0.8, 0.7, 0.6. Its band 3 is 0.1 above
                        ' the 0.5 used by Targets 19 and 24 to 27.
                        SweepWidth(0) = 0.8
                        SweepWidth(1) = 0.8
                        SweepWidth(2) = 0.7
                        SweepWidth(3) = 0.6
                    End If
                Case 1 'LOW OPTIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 3.0
                        SweepWidth(1) = 3.0
                        SweepWidth(2) = 3.0
                        SweepWidth(3) = 3.0
                    Else
                        ' The Else row at LOW OPTIMUM falls after band 1: 3.5, 3.5, 3.4, 3.4.
                        SweepWidth(0) = 3.5
                        SweepWidth(1) = 3.5
                        SweepWidth(2) = 3.4
                        SweepWidth(3) = 3.4
                    End If
                Case 2 'OPTIMUM
                    ' OPTIMUM is flat at 5.8 on Platform 1 and 6.4 otherwise. HIGH OPTIMUM below
                    ' is flat at 13.2 and 14.3.
                    If Platform = 1 Then
                        SweepWidth(0) = 5.8
                        SweepWidth(1) = 5.8
                        SweepWidth(2) = 5.8
                        SweepWidth(3) = 5.8
                    Else
                        SweepWidth(0) = 6.4
                        SweepWidth(1) = 6.4
                        SweepWidth(2) = 6.4
                        SweepWidth(3) = 6.4
                    End If
                Case 3 'HIGH OPTIMIMUM
                    If Platform = 1 Then
                        SweepWidth(0) = 13.2
                        SweepWidth(1) = 13.2
                        SweepWidth(2) = 13.2
                        SweepWidth(3) = 13.2
                    Else
                        SweepWidth(0) = 14.3
                        SweepWidth(1) = 14.3
                        SweepWidth(2) = 14.3
                        SweepWidth(3) = 14.3
                    End If
                Case 4 'GOOD
                    If Platform = 1 Then
                        ' GOOD gives 20.6, 20.6, 20.7, 20.7 on Platform 1 and 22.1, 22.2, 22.2,
                        ' 22.2 otherwise.
                        SweepWidth(0) = 20.6
                        SweepWidth(1) = 20.6
                        SweepWidth(2) = 20.7
                        SweepWidth(3) = 20.7
                    Else
                        SweepWidth(0) = 22.1
                        SweepWidth(1) = 22.2
                        SweepWidth(2) = 22.2
                        SweepWidth(3) = 22.2
                    End If
                Case 5 'EXCELLENT
                    If Platform = 1 Then
                        SweepWidth(0) = 27.9
                        SweepWidth(1) = 27.9
                        SweepWidth(2) = 27.9
                        SweepWidth(3) = 27.9
                    Else
                        SweepWidth(0) = 29.8
                        SweepWidth(1) = 29.8
                        SweepWidth(2) = 29.8
                        SweepWidth(3) = 29.8
                    End If
            End Select
        End If
    End Sub
End Module
