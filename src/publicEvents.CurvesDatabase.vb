' Rebuilds a set of frequency-versus-value curves from hard-coded tables and saves them as
' VFCurves.xml. The one procedure deletes any old file, clears the passed dataset and adds nine
' Titles rows with ids 0 to 8. It then fills Set_1_Curves, Set_2_Curves and Set_3_Curves with
' frequency/value rows keyed by the same ids. Two Single arrays, value and freq, are refilled for
' each curve: array row 0 feeds Set_1, row 1 feeds Set_2 and row 2 feeds Set_3, and a set with no
' curve gets rows of zero. The XML file is written only after every row has been added.
Partial Module publicEvents

    Public Sub PopulateCurvesDatabase(ByVal dsCurves As Curves)
        Try
            ' Any failure here is swallowed, so a missing or locked file does not stop the
            ' rebuild; a locked file will still make the later writes fail.
            My.Computer.FileSystem.DeleteFile("VFCurves.xml")
        Catch ex As Exception
        End Try

        ' Clearing first means repeated calls do not duplicate rows, since every id below is added
        ' again unconditionally.
        dsCurves.Clear()

        Dim MyXmlFile = "VFCurves.xml"
        ' Creating and closing a writer leaves an empty file at the relative path, resolved
        ' against the current working directory. If the Try block below fails, this empty file is
        ' what remains on disk.
        Dim objXmlWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(MyXmlFile)
        objXmlWriter.Close()

        Dim r As DataRow

        ' Title rows are added outside the Try, so an error here reaches the caller instead of the
        ' message box. Column 0 is the id that the curve rows use in their own column 0.
        r = dsCurves.Titles.NewRow
        r.Item(0) = 0
        r.Item(1) = "USBM RI 8507"
        r.Item(2) = "Particle Velocity Versus Frequency - USBM Limits (RI 8507, 1980)"
        ' Columns 3 and 4 match the first and last frequency index that the curve loops write for
        ' this id. For example, id 3 has 4 and 100 and its loops run from 4, and ids 5 and 6 have
        ' 250 and their loops run to 250.
        r.Item(3) = 1
        r.Item(4) = 100
        r.Item(5) = 0
        dsCurves.Titles.Rows.Add(r)

        r = dsCurves.Titles.NewRow
        r.Item(0) = 1
        r.Item(1) = "OSM CFR 30"
        r.Item(2) = "Particle Velocity Versus Frequency - OSM Limits (CFR 30, 1987)"
        r.Item(3) = 1
        r.Item(4) = 100
        r.Item(5) = 0
        dsCurves.Titles.Rows.Add(r)

        r = dsCurves.Titles.NewRow
        r.Item(0) = 2
        r.Item(1) = "BS6472 (British)"
        r.Item(2) = "Particle Velocity Versus Frequency - BS6472 : Z Axis : Curve 60"
        r.Item(3) = 1
        r.Item(4) = 100
        r.Item(5) = 1
        dsCurves.Titles.Rows.Add(r)

        r = dsCurves.Titles.NewRow
        r.Item(0) = 3
        r.Item(1) = "BS7385 (British)"
        r.Item(2) = "Particle Velocity Versus Frequency - BS7385 Part 2"
        r.Item(3) = 4
        r.Item(4) = 100
        r.Item(5) = 1
        dsCurves.Titles.Rows.Add(r)

        r = dsCurves.Titles.NewRow
        r.Item(0) = 4
        r.Item(1) = "Criterio de Prevenci (Spanish)"
        ' Chr(243) and Chr(241) supply the accented letters that the short name in column 1 leaves
        ' out.
        r.Item(2) = "Criterio de Prevenci" & Chr(243) & "n de da" & Chr(241) & "os"
        r.Item(3) = 1
        r.Item(4) = 100
        r.Item(5) = 1
        dsCurves.Titles.Rows.Add(r)

        r = dsCurves.Titles.NewRow
        r.Item(0) = 5
        r.Item(1) = "DIN 4150"
        r.Item(2) = "DIN 4150"
        r.Item(3) = 1
        r.Item(4) = 250
        r.Item(5) = 1
        dsCurves.Titles.Rows.Add(r)

        r = dsCurves.Titles.NewRow
        r.Item(0) = 6
        r.Item(1) = "No Criteria"
        r.Item(2) = "No Criteria"
        r.Item(3) = 1
        r.Item(4) = 250
        r.Item(5) = 0
        dsCurves.Titles.Rows.Add(r)

        r = dsCurves.Titles.NewRow
        r.Item(0) = 7
        r.Item(1) = "DGMS India (A)"
        r.Item(2) = "DGMS India (A)"
        r.Item(3) = 1
        r.Item(4) = 100
        r.Item(5) = 1
        dsCurves.Titles.Rows.Add(r)

        r = dsCurves.Titles.NewRow
        r.Item(0) = 8
        r.Item(1) = "CMRI Proposed Indian Standards"
        r.Item(2) = "CMRI Proposed Indian Standards"
        r.Item(3) = 1
        r.Item(4) = 100
        r.Item(5) = 1
        dsCurves.Titles.Rows.Add(r)

        Try

            Dim i As Integer, value(,) As Single, freq(,) As Single

            ' ReDim without Preserve zeroes both arrays. Only indexes 1 to 100 are used here;
            ' index 0 and the rest stay zero.
            ReDim value(2, 1000), freq(2, 1000)
            For i = 1 To 3
                ' 6.28318 is 2π, so each value rises in proportion to frequency. Worked example:
                ' i=1 gives 0.1885, and i=3 gives 0.5655 for both curves.
                value(0, i) = 6.28318 * i * 0.03 '1/2 1/30
                value(1, i) = 6.28318 * i * 0.03 '1/2 1/30
                freq(0, i) = i
                freq(1, i) = i
            Next i
            ' Index 3 of array row 0 is overwritten to 0.5 at frequency 2.66667, so Set_1 reaches
            ' its 0.5 plateau before 3. Array row 1 keeps 0.5655 at 3.
            value(0, 3) = 1 / 2.0#
            freq(0, 3) = 2.66667
            For i = 4 To 10
                value(0, i) = 1 / 2.0#
                freq(0, i) = i
            Next i
            ' Set_2 holds its plateau at 0.75 through 15, longer than Set_1, whose plateau at 0.5
            ' ends at 10.
            For i = 4 To 15
                value(1, i) = 3 / 4.0#
                freq(1, i) = i
            Next i
            ' Slope restarts with a smaller factor. Worked example: i=11 gives 0.5529 and i=39
            ' gives 1.9604, just under the flat value of 2 from 40 on. The Set_2 loop starts at 16
            ' with 0.8042.
            For i = 11 To 39
                value(0, i) = 6.28318 * i * 0.008 '1/2 1/125
                freq(0, i) = i
            Next i
            For i = 16 To 39
                value(1, i) = 6.28318 * i * 0.008 '3/4 1/125
                freq(1, i) = i
            Next i
            For i = 40 To 100
                value(0, i) = 2 '1/2 1/0.5
                value(1, i) = 2 '3/4 1/0.5
                freq(0, i) = i
                freq(1, i) = i
            Next i

            ' Both computed curves go in as 100 rows each with id 0. Set_3 has no curve for this
            ' id, so it gets frequencies 1 to 100 with value 0.
            For i = 1 To 100
                r = dsCurves.Set_1_Curves.NewRow
                r.Item(0) = 0
                r.Item(1) = freq(0, i)
                r.Item(2) = value(0, i)
                dsCurves.Set_1_Curves.Rows.Add(r)
            Next i
            For i = 1 To 100
                r = dsCurves.Set_2_Curves.NewRow
                r.Item(0) = 0
                r.Item(1) = freq(1, i)
                r.Item(2) = value(1, i)
                dsCurves.Set_2_Curves.Rows.Add(r)
            Next i
            For i = 1 To 100
                r = dsCurves.Set_3_Curves.NewRow
                r.Item(0) = 0
                r.Item(1) = i
                r.Item(2) = 0
                dsCurves.Set_3_Curves.Rows.Add(r)
            Next i

            ' Arrays are reset for id 1; only array row 0 is filled.
            ReDim value(2, 100), freq(2, 100)
            For i = 1 To 4
                ' Worked example: i=4 gives 0.7489, which meets the 0.75 plateau used for 5 to 11.
                value(0, i) = 6.28318 * i * 0.0298 '1/2 1/33 peak
                freq(0, i) = i
            Next i
            For i = 5 To 11
                value(0, i) = 3 / 4.0#
                freq(0, i) = i
            Next i
            For i = 12 To 29
                ' Worked example: i=12 gives 0.7992 and i=29 gives 1.9316, then the flat value of
                ' 2 takes over at 30.
                value(0, i) = 6.28318 * i * 0.0106 '3/4 1/94 peak
                freq(0, i) = i
            Next i
            For i = 30 To 100
                value(0, i) = 2 '1/2 1/1 peak
                freq(0, i) = i
            Next i

            For i = 1 To 100
                r = dsCurves.Set_1_Curves.NewRow
                r.Item(0) = 1
                r.Item(1) = freq(0, i)
                r.Item(2) = value(0, i)
                dsCurves.Set_1_Curves.Rows.Add(r)
            Next i
            ' These zero rows for Set_2 and Set_3 start at frequency 2, while Set_1 for id 1
            ' starts at 1.
            For i = 2 To 100
                r = dsCurves.Set_2_Curves.NewRow
                r.Item(0) = 1
                r.Item(1) = i
                r.Item(2) = 0
                dsCurves.Set_2_Curves.Rows.Add(r)
            Next i
            For i = 2 To 100
                r = dsCurves.Set_3_Curves.NewRow
                r.Item(0) = 1
                r.Item(1) = i
                r.Item(2) = 0
                dsCurves.Set_3_Curves.Rows.Add(r)
            Next i

            ' Id 2 uses explicit points with uneven frequencies up to 6.3; index 7 is 6.3 and
            ' index 8 is 8, so no point lies between them.
            ReDim value(2, 100), freq(2, 100)
            value(0, 1) = 110 ' peak
            freq(0, 1) = 1
            value(0, 2) = 48 ' peak
            freq(0, 2) = 2
            value(0, 3) = 34 ' peak
            freq(0, 3) = 2.5
            value(0, 4) = 24 ' peak
            freq(0, 4) = 3.15
            value(0, 5) = 17 ' peak
            freq(0, 5) = 4
            value(0, 6) = 13.5 ' peak
            freq(0, 6) = 5
            value(0, 7) = 10.74 ' peak
            freq(0, 7) = 6.3
            ' Values from index 8 onward are flat at 8.4 with integer frequencies.
            For i = 8 To 100
                value(0, i) = 8.4 ' peak
                freq(0, i) = i
            Next i

            ' The loop starts at index 2, so the first row written is 48 at frequency 2 and the
            ' value set at index 1 is not written.
            For i = 2 To 100
                r = dsCurves.Set_1_Curves.NewRow
                r.Item(0) = 2
                r.Item(1) = freq(0, i)
                r.Item(2) = value(0, i)
                dsCurves.Set_1_Curves.Rows.Add(r)
            Next i
            For i = 2 To 100
                r = dsCurves.Set_2_Curves.NewRow
                r.Item(0) = 2
                r.Item(1) = i
                r.Item(2) = 0
                dsCurves.Set_2_Curves.Rows.Add(r)
            Next i
            For i = 2 To 100
                r = dsCurves.Set_3_Curves.NewRow
                r.Item(0) = 2
                r.Item(1) = i
                r.Item(2) = 0
                dsCurves.Set_3_Curves.Rows.Add(r)
            Next i

            ' Id 3 begins at index 4, matching column 3 of its title row. Set_1 is flat at 50.
            ReDim value(2, 100), freq(2, 100)
            For i = 4 To 100
                value(0, i) = 50 ' RMS
                freq(0, i) = i
            Next i
            For i = 4 To 15
                ' Worked example: i=4 gives 25.4 × 0.590551 = 15.0, and i=15 would give about
                ' 20.0.
                value(1, i) = 25.4 * (0.590551 + (i - 4) * 0.017896) ' RMS
                freq(1, i) = i
            Next i
            ' This loop overlaps the previous one at 15 and overwrites it with 25.4 × 0.787402 =
            ' 20.0. Worked example: i=39 gives about 48.8, just below the flat value of 50 from 40
            ' on.
            For i = 15 To 39
                value(1, i) = 25.4 * (0.787402 + (i - 15) * 0.047244) ' RMS
                freq(1, i) = i
            Next i
            For i = 40 To 100
                value(1, i) = 50 ' RMS
                freq(1, i) = i
            Next i

            For i = 4 To 100
                r = dsCurves.Set_1_Curves.NewRow
                r.Item(0) = 3
                r.Item(1) = freq(0, i)
                r.Item(2) = value(0, i)
                dsCurves.Set_1_Curves.Rows.Add(r)
            Next i
            For i = 4 To 100
                r = dsCurves.Set_2_Curves.NewRow
                r.Item(0) = 3
                r.Item(1) = freq(1, i)
                r.Item(2) = value(1, i)
                dsCurves.Set_2_Curves.Rows.Add(r)
            Next i
            For i = 4 To 100
                r = dsCurves.Set_3_Curves.NewRow
                r.Item(0) = 3
                r.Item(1) = i
                r.Item(2) = 0
                dsCurves.Set_3_Curves.Rows.Add(r)
            Next i

            ' Id 4 is the first curve using all three array rows, each a different level of the
            ' same shape: flat, then proportional to frequency, then flat.
            ReDim value(2, 100), freq(2, 100)
            For i = 1 To 15
                value(0, i) = 40 / 10 ' peak
                freq(0, i) = i
                value(1, i) = 90 / 10 ' peak
                freq(1, i) = i
                value(2, i) = 200 / 10 ' peak
                freq(2, i) = i
            Next i
            For i = 16 To 74
                ' Each factor times 2π gives a slope of about 0.2667, 0.6 and 1.3333. Worked
                ' example: i=16 gives 4.27, 9.6 and 21.33, and i=74 gives 19.73, 44.4 and 98.67,
                ' which meet the flats of 4/9/20 below and 20/45/100 above.
                value(0, i) = 6.28318 * i * 0.0424413 ' peak
                freq(0, i) = i
                value(1, i) = 6.28318 * i * 0.095493 ' peak
                freq(1, i) = i
                value(2, i) = 6.28318 * i * 0.21220659 ' peak
                freq(2, i) = i
            Next i
            For i = 75 To 100
                value(0, i) = 200 / 10 ' peak
                freq(0, i) = i
                value(1, i) = 450 / 10 ' peak
                freq(1, i) = i
                value(2, i) = 1000 / 10 ' peak
                freq(2, i) = i
            Next i

            For i = 1 To 100
                r = dsCurves.Set_1_Curves.NewRow
                r.Item(0) = 4
                r.Item(1) = freq(0, i)
                r.Item(2) = value(0, i)
                dsCurves.Set_1_Curves.Rows.Add(r)
            Next i
            For i = 1 To 100
                r = dsCurves.Set_2_Curves.NewRow
                r.Item(0) = 4
                r.Item(1) = freq(1, i)
                r.Item(2) = value(1, i)
                dsCurves.Set_2_Curves.Rows.Add(r)
            Next i
            ' Set_3 reads array row 2 here; for the earlier ids it received only zero rows.
            For i = 1 To 100
                r = dsCurves.Set_3_Curves.NewRow
                r.Item(0) = 4
                r.Item(1) = freq(2, i)
                r.Item(2) = value(2, i)
                dsCurves.Set_3_Curves.Rows.Add(r)
            Next i

            ' Arrays grow to 250 for id 5, whose rows run to frequency 250, as column 4 of its
            ' title row states.
            ReDim value(2, 250), freq(2, 250)
            For i = 1 To 10
                value(0, i) = 30 / 10 ' peak
                freq(0, i) = i
                value(1, i) = 50 / 10 ' peak
                freq(1, i) = i
                value(2, i) = 200 / 10 ' peak
                freq(2, i) = i
            Next i
            For i = 11 To 50
                ' Linear segments continue from the flat start. Worked example: i=11 gives 3.125,
                ' 5.25 and 20.5, and i=50 gives 8, 15 and 40.
                value(0, i) = (i - 10) * 0.125 + 3 ' peak
                freq(0, i) = i
                value(1, i) = (i - 10) * 0.25 + 5 ' peak
                freq(1, i) = i
                value(2, i) = (i - 10) * 0.5 + 20 ' peak
                freq(2, i) = i
            Next i
            For i = 51 To 100
                ' Worked example: i=100 gives 10, 20 and 40 + 10 = 50.
                value(0, i) = (i - 50) * 0.04 + 8 ' peak
                freq(0, i) = i
                value(1, i) = (i - 50) * 0.1 + 15 ' peak
                freq(1, i) = i
                value(2, i) = (i - 50) * 0.2 + 40 ' peak
                freq(2, i) = i
            Next i
            ' The loop starts at 100 so that index 100 copies itself and every later frequency
            ' repeats the value reached at 100, giving 10, 20 and 50 up to 250.
            For i = 100 To 250
                value(0, i) = value(0, 100)
                freq(0, i) = i
                value(1, i) = value(1, 100)
                freq(1, i) = i
                value(2, i) = value(2, 100)
                freq(2, i) = i
            Next i

            For i = 1 To 250
                r = dsCurves.Set_1_Curves.NewRow
                r.Item(0) = 5
                r.Item(1) = freq(0, i)
                r.Item(2) = value(0, i)
                dsCurves.Set_1_Curves.Rows.Add(r)
            Next i
            For i = 1 To 250
                r = dsCurves.Set_2_Curves.NewRow
                r.Item(0) = 5
                r.Item(1) = freq(1, i)
                r.Item(2) = value(1, i)
                dsCurves.Set_2_Curves.Rows.Add(r)
            Next i
            For i = 1 To 250
                r = dsCurves.Set_3_Curves.NewRow
                r.Item(0) = 5
                r.Item(1) = freq(2, i)
                r.Item(2) = value(2, i)
                dsCurves.Set_3_Curves.Rows.Add(r)
            Next i

            ' This is the last ReDim. Ids 7 and 8 reuse these zeroed arrays, and id 8 overwrites
            ' every index from 1 to 100 that id 7 used.
            ReDim value(2, 250), freq(2, 250)

            ' Id 6 gets zero-valued rows from 1 to 250 in all three sets.
            For i = 1 To 250
                r = dsCurves.Set_1_Curves.NewRow
                r.Item(0) = 6
                r.Item(1) = i
                r.Item(2) = 0
                dsCurves.Set_1_Curves.Rows.Add(r)
            Next i
            For i = 1 To 250
                r = dsCurves.Set_2_Curves.NewRow
                r.Item(0) = 6
                r.Item(1) = i
                r.Item(2) = 0
                dsCurves.Set_2_Curves.Rows.Add(r)
            Next i
            For i = 1 To 250
                r = dsCurves.Set_3_Curves.NewRow
                r.Item(0) = 6
                r.Item(1) = i
                r.Item(2) = 0
                dsCurves.Set_3_Curves.Rows.Add(r)
            Next i

            ' Index 7 takes frequency 8 rather than 7, so frequency 8 appears twice, at the old
            ' value and at the new one from index 8. This draws a vertical step: in Set_1, 5 jumps
            ' to 10 at frequency 8.
            For i = 1 To 7
                value(0, i) = 5 : value(1, i) = 10 : value(2, i) = 2
                If i < 7 Then
                    freq(0, i) = i : freq(1, i) = i : freq(2, i) = i
                Else
                    freq(0, i) = 8 : freq(1, i) = 8 : freq(2, i) = 8
                End If
            Next i
            For i = 8 To 25
                value(0, i) = 10 : value(1, i) = 20 : value(2, i) = 5
                freq(0, i) = i : freq(1, i) = i : freq(2, i) = i
            Next i
            ' Index 26 repeats frequency 25 for the same reason, stepping Set_1 from 10 to 15,
            ' Set_2 from 20 to 25 and Set_3 from 5 to 10 at frequency 25.
            For i = 26 To 100
                value(0, i) = 15 : value(1, i) = 25 : value(2, i) = 10
                If i = 26 Then
                    freq(0, i) = 25 : freq(1, i) = 25 : freq(2, i) = 25
                Else
                    freq(0, i) = i : freq(1, i) = i : freq(2, i) = i
                End If
            Next i

            For i = 1 To 100
                r = dsCurves.Set_1_Curves.NewRow
                r.Item(0) = 7
                r.Item(1) = freq(0, i)
                r.Item(2) = value(0, i)
                dsCurves.Set_1_Curves.Rows.Add(r)
            Next i
            For i = 1 To 100
                r = dsCurves.Set_2_Curves.NewRow
                r.Item(0) = 7
                r.Item(1) = freq(1, i)
                r.Item(2) = value(1, i)
                dsCurves.Set_2_Curves.Rows.Add(r)
            Next i
            For i = 1 To 100
                r = dsCurves.Set_3_Curves.NewRow
                r.Item(0) = 7
                r.Item(1) = freq(2, i)
                r.Item(2) = value(2, i)
                dsCurves.Set_3_Curves.Rows.Add(r)
            Next i

            ' Id 8 has plain steps at frequency 25 with no repeated point, because every index
            ' uses its own frequency.
            For i = 1 To 24
                value(0, i) = 5 : value(1, i) = 12.5 : value(2, i) = 2
                freq(0, i) = i : freq(1, i) = i : freq(2, i) = i
            Next i
            For i = 25 To 100
                value(0, i) = 10 : value(1, i) = 25.5 : value(2, i) = 5
                freq(0, i) = i : freq(1, i) = i : freq(2, i) = i
            Next i

            For i = 1 To 100
                r = dsCurves.Set_1_Curves.NewRow
                r.Item(0) = 8
                r.Item(1) = freq(0, i)
                r.Item(2) = value(0, i)
                dsCurves.Set_1_Curves.Rows.Add(r)
            Next i
            For i = 1 To 100
                r = dsCurves.Set_2_Curves.NewRow
                r.Item(0) = 8
                r.Item(1) = freq(1, i)
                r.Item(2) = value(1, i)
                dsCurves.Set_2_Curves.Rows.Add(r)
            Next i
            For i = 1 To 100
                r = dsCurves.Set_3_Curves.NewRow
                r.Item(0) = 8
                r.Item(1) = freq(2, i)
                r.Item(2) = value(2, i)
                dsCurves.Set_3_Curves.Rows.Add(r)
            Next i

            ' The file is written only here, after all rows are in place. GetXml returns the data
            ' without the schema, and the StreamWriter replaces the empty file created earlier.
            Dim strWriter As New System.IO.StreamWriter(MyXmlFile)
            strWriter.Write(dsCurves.GetXml)
            strWriter.Flush()
            strWriter.Close()

        Catch ex As Exception
            ' Curve-row errors are reported and not rethrown, so the caller keeps a partly filled
            ' dataset, and the file on disk may be empty.
            MsgBox("An error occurred while populating the Curves database with default values." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


End Module
