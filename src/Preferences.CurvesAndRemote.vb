' Converts older Access databases of headings and curves into XML files, loads them into typed
' datasets bound to grids, draws the selected curve's three data sets on a log-log chart, and
' creates or saves a remote-access XML file. dsHeadings, dsCurves and dsRemote hold the data, and
' My.Settings holds the file paths. The curves buttons all share the relative file VFCurves.xml in
' the current directory. A curves row must be entered first: CurvesDataGridView_RowEnter sets
' Criteria_Index and the publicEvents range and units that the chart and the set buttons then
' read.
Imports System.Threading.Thread
Imports System.Xml
Imports System.ComponentModel

Partial Public Class Preferences
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every row of the [Auto Headings] table from a chosen .mdb file into dsHeadings, writes
    ''' that to an XML file next to it, reloads the grid from that file and remembers its path in
    ''' HeadingsPath.
    ''' </summary>
    Private Sub ButtonConvertHeadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConvertHeadings.Click

        OpenFileDialog1.Title = "Open Headings MDB Database File to Convert"
        OpenFileDialog1.Filter = "Access Database File|*.mdb"
        OpenFileDialog1.FileName = My.Settings.HeadingsPath

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The last three characters of the chosen name are replaced with "xml", so
            ' "C:\data\Heads.mdb" becomes "C:\data\Heads.xml"; this assumes a three-letter
            ' extension.
            Dim strXMLWrite As Object = Strings.Left(OpenFileDialog1.FileName, (Len(OpenFileDialog1.FileName) - 3)) + "xml"
            Dim sw As XmlWriter

            ' Creating and closing a writer with nothing written creates or truncates the target
            ' file before the database is opened, so it stays empty if the conversion fails later.
            sw = XmlWriter.Create(strXMLWrite)
            sw.Close()

            Dim db As DAO.DBEngine = Nothing
            db = New DAO.DBEngine

            Dim mdbfile As DAO.Database = Nothing
            Dim myrs As DAO.Recordset = Nothing

            Try
                mdbfile = db.OpenDatabase(OpenFileDialog1.FileName)
                ' Rows are read in Code order, so they are added to dsHeadings in that order.
                myrs = mdbfile.OpenRecordset("SELECT * FROM [Auto Headings] ORDER BY Code")
                If Not myrs.EOF Then

                    ' dsHeadings is cleared only when the source has rows; an empty table leaves
                    ' the previous headings in place, and they are what gets written to the new
                    ' XML file.
                    dsHeadings.Clear()

                    myrs.MoveFirst()

                    Do

                        Dim dr As System.Data.DataRow
                        dr = dsHeadings.Headings.NewRow()
                        dr(0) = myrs.Fields("Code").Value
                        ' The six heading fields are joined with CRLF into one multi-line value in
                        ' column 1.
                        dr(1) = myrs.Fields("Heading1").Value + vbCrLf + myrs.Fields("Heading2").Value + vbCrLf + myrs.Fields("Heading3").Value + vbCrLf + myrs.Fields("Heading4").Value + vbCrLf + myrs.Fields("Heading5").Value + vbCrLf + myrs.Fields("Heading6").Value
                        dsHeadings.Headings.Rows.Add(dr)

                        ' MoveNext past the last record sets EOF, which ends the loop.
                        If Not myrs.EOF Then
                            myrs.MoveNext()
                        End If

                    Loop Until myrs.EOF

                End If

                myrs.Close()
                myrs = Nothing

                mdbfile.Close()
                mdbfile = Nothing

                ' The XML is written and then read back, so the grid shows what was actually saved
                ' on disk.
                Dim xmlOut = New System.IO.StreamWriter(strXMLWrite.ToString)
                xmlOut.Write(dsHeadings.GetXml)
                xmlOut.Flush()
                xmlOut.Close()

                Try

                    dsHeadings.Clear()

                    'connect XML data file and populate dataset
                    dsHeadings.ReadXml(strXMLWrite)

                    'set datagridview datasource 
                    HeadingDataGridView.DataSource = dsHeadings.Tables(0)

                    ' HeadingsPath and the text box change only after ReadXml succeeds, so a file
                    ' that fails to load does not become the remembered path.
                    My.Settings.HeadingsPath = strXMLWrite

                    TextBoxHeadings.Text = My.Settings.HeadingsPath

                Catch ex As Exception

                    MsgBox("There was a problem opening the selected Headings XML data source.  It may not be the correct file.  The error is" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)

                End Try

            Catch ex As Exception

                ' Whichever DAO objects were opened before the failure are closed; the XML file
                ' truncated above may be left empty.
                If myrs IsNot Nothing Then myrs.Close()
                If mdbfile IsNot Nothing Then mdbfile.Close()
                MsgBox(ex.Message, MsgBoxStyle.Critical)

            End Try

        End If

    End Sub

    Private Sub ButtonSaveCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveCurves.Click
        ' Writes all of dsCurves to VFCurves.xml, replacing its contents; this is the same
        ' relative file that the convert and set buttons use.
        Using xmlOut As New System.IO.StreamWriter("VFCurves.xml")
            xmlOut.Write(dsCurves.GetXml)
            xmlOut.Flush()
            xmlOut.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds dsCurves from the Titles table and the three set tables of VFCurves.mdb in the
    ''' current directory, writes VFCurves.xml and reloads the grid from it.
    ''' </summary>
    Private Sub ButtonConvertCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConvertCurves.Click

        Dim strXMLWrite As Object = "VFCurves.xml"
        Dim sw As XmlWriter

        ' Answering No leaves the file and dsCurves untouched.
        If MsgBox("Converting a previous curves database will overwrite the default curves XML file provided during installation.  If there is a problem with the conversion use the Restore Default Curves XML File button to restore the default installation.  Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim db As DAO.DBEngine = Nothing
        db = New DAO.DBEngine
        Dim mdbfile As DAO.Database = Nothing

        Try

            ' If VFCurves.mdb cannot be opened, control goes to the outer Catch before the XML
            ' file is touched, so the existing VFCurves.xml is kept.
            mdbfile = db.OpenDatabase("VFCurves.mdb")

            ' VFCurves.xml is emptied here, once the database is open.
            sw = XmlWriter.Create(strXMLWrite)
            sw.Close()

            ' Clear empties every table in dsCurves, so the four loops below start from nothing.
            dsCurves.Clear()

            ' The six Titles fields are copied by position: Index, Criteria, Title, Start, End,
            ' Units. CurvesDataGridView_RowEnter reads grid cells 0 to 5 in this same order.
            Dim myrs As DAO.Recordset = mdbfile.OpenRecordset("SELECT * FROM [Titles] ORDER BY Criteria")

            If Not myrs.EOF Then

                myrs.MoveFirst()

                Do

                    Dim dr As System.Data.DataRow
                    dr = dsCurves.Titles.NewRow()
                    dr(0) = myrs.Fields("Index").Value
                    dr(1) = myrs.Fields("Criteria").Value
                    dr(2) = myrs.Fields("Title").Value
                    dr(3) = myrs.Fields("Start").Value
                    dr(4) = myrs.Fields("End").Value
                    dr(5) = myrs.Fields("Units").Value
                    dsCurves.Titles.Rows.Add(dr)
                    myrs.MoveNext()

                Loop Until myrs.EOF

            End If

            myrs.Close()

            ' Each set row holds an Index that links it to a Titles row, plus a Frequency and an
            ' Amplitude. No ORDER BY is needed because the chart sorts by Frequency when it
            ' selects rows.
            myrs = mdbfile.OpenRecordset("SELECT * FROM [Set 1 Curves]")

            If Not myrs.EOF Then

                myrs.MoveFirst()

                Do

                    Dim dr As System.Data.DataRow
                    dr = dsCurves.Set_1_Curves.NewRow()
                    dr(0) = myrs.Fields("Index").Value
                    dr(1) = myrs.Fields("Frequency").Value
                    dr(2) = myrs.Fields("Amplitude").Value
                    dsCurves.Set_1_Curves.Rows.Add(dr)
                    myrs.MoveNext()

                Loop Until myrs.EOF

            End If

            myrs.Close()

            myrs = mdbfile.OpenRecordset("SELECT * FROM [Set 2 Curves]")

            If Not myrs.EOF Then

                myrs.MoveFirst()

                Do

                    Dim dr As System.Data.DataRow
                    dr = dsCurves.Set_2_Curves.NewRow()
                    dr(0) = myrs.Fields("Index").Value
                    dr(1) = myrs.Fields("Frequency").Value
                    dr(2) = myrs.Fields("Amplitude").Value
                    dsCurves.Set_2_Curves.Rows.Add(dr)
                    myrs.MoveNext()

                Loop Until myrs.EOF

            End If

            myrs.Close()

            myrs = mdbfile.OpenRecordset("SELECT * FROM [Set 3 Curves]")

            If Not myrs.EOF Then

                myrs.MoveFirst()

                Do

                    Dim dr As System.Data.DataRow
                    dr = dsCurves.Set_3_Curves.NewRow()
                    dr(0) = myrs.Fields("Index").Value
                    dr(1) = myrs.Fields("Frequency").Value
                    dr(2) = myrs.Fields("Amplitude").Value
                    dsCurves.Set_3_Curves.Rows.Add(dr)
                    myrs.MoveNext()

                Loop Until myrs.EOF

            End If

            myrs.Close()

            ' The database is closed before the XML is written; myrs was closed after the last
            ' set.
            mdbfile.Close()
            mdbfile = Nothing

            ' As with headings, the XML is written and then read back so the grid reflects the
            ' file.
            Using xmlOut As New System.IO.StreamWriter(strXMLWrite.ToString)
                xmlOut.Write(dsCurves.GetXml)
                xmlOut.Flush()
                xmlOut.Close()
            End Using

            Try

                dsCurves.Clear()

                'connect XML data file and populate dataset
                dsCurves.ReadXml(strXMLWrite)

                'set datagridview datasource 
                CurvesDataGridView.DataSource = dsCurves.Tables(0)

            Catch ex As Exception

                MsgBox("There was a problem opening the Curves XML data source.  The error is" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)

            End Try

        Catch ex As Exception

            ' Only the database is closed here; the XML file may already have been emptied.
            If mdbfile IsNot Nothing Then mdbfile.Close()
            MsgBox("There was a problem converting the curves database.  The error is" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' X is log10(frequency) / log10(Criteria_End) × width, so frequency 1 sits at the left edge
    ''' and Criteria_End at the right. Y is (1 − log10(Factor × 100 × amplitude) / 3) × height, so
    ''' scaled values from 1 to 1000 run from bottom to top. Example: Criteria_End 1000, width 300,
    ''' frequency 10 gives X = 1/3 × 300 = 100. Amplitude 1 with Factor 1 gives log10(100) = 2, so Y
    ''' = (1 − 2/3) × 300 = 100. Results are converted to the integer Point fields.
    ''' </summary>
    Private Sub PictureBoxCurves_Paint()

        ' The chart is skipped when no curve is selected or the curves tab is not showing; Or
        ' evaluates both tests.
        If Len(My.Settings.SelectedCurve) = 0 Or PreferencesTab.SelectedTab.Name <> "VFCurves" Then
            Exit Sub
        End If

        Dim PicturePoint1 As Point
        Dim PicturePoint2 As Point
        Dim b As Graphics
        Dim i As Integer
        Dim Factor As Single
        Dim bmp As Image
        Dim FontData As Font
        Dim NewTextSize As SizeF
        Dim RawData() As DataRow

        '---create new bitmap and get new graphics object for the bitmap---
        bmp = New Bitmap(PictureBoxCurves.Width, PictureBoxCurves.Height)
        b = Graphics.FromImage(bmp)

        '---make the background white---
        b.Clear(Color.White)

        ' Factor is 1 when the curve's units match the settings. Otherwise it is 1/25.4 when the
        ' settings are English and 25.4 when they are not. Example: amplitude 2.54 with Factor
        ' 1/25.4 gives 0.1, times 100 is 10, log10 is 1, so Y = (1 − 1/3) × height.
        If publicEvents.CurvesUnits = My.Settings.Units Then
            Factor = 1

        Else

            If My.Settings.Units = Unit.English Then
                Factor = 1 / 25.4
            Else
                Factor = 25.4
            End If

        End If

        '---data set 1---
        RawData = dsCurves.Tables("Set 1 Curves").Select("Index = " & Criteria_Index, "Frequency ASC")

        ' A non-positive first frequency puts the start at the left edge. A non-positive first
        ' amplitude leaves Y at its previous value, which is 0 or the last point of the set drawn
        ' before.
        If RawData(0).Item(1) > 0 Then
            PicturePoint1.X = Math.Log10(RawData(0).Item(1)) / Math.Log10(publicEvents.Criteria_End) * PictureBoxCurves.Width
        Else
            PicturePoint1.X = 0
        End If

        If RawData(0).Item(2) > 0 Then
            PicturePoint1.Y = (1 - Math.Log10(Factor * 100 * RawData(0).Item(2)) / Math.Log10(1000)) * PictureBoxCurves.Height
        End If

        ' Each later point with positive frequency and amplitude is joined to the last drawn
        ' point; other points are skipped, so the line bridges over them.
        For i = 1 To RawData.GetUpperBound(0)

            If RawData(i).Item(1) > 0 And RawData(i).Item(2) > 0 Then

                PicturePoint2.X = Math.Log10(RawData(i).Item(1)) / Math.Log10(publicEvents.Criteria_End) * PictureBoxCurves.Width
                PicturePoint2.Y = (1 - Math.Log10(Factor * 100 * RawData(i).Item(2)) / Math.Log10(1000)) * PictureBoxCurves.Height
                b.DrawLine(System.Drawing.Pens.Black, PicturePoint1.X, PicturePoint1.Y, PicturePoint2.X, PicturePoint2.Y)
                PicturePoint1.X = PicturePoint2.X
                PicturePoint1.Y = PicturePoint2.Y

            End If

        Next

        '---data set 2---
        RawData = dsCurves.Tables("Set 2 Curves").Select("Index = " & Criteria_Index, "Frequency ASC")

        ' Set 2 uses the same mapping and the same starting rules as set 1.
        If RawData(0).Item(1) > 0 Then
            PicturePoint1.X = Math.Log10(RawData(0).Item(1)) / Math.Log10(publicEvents.Criteria_End) * PictureBoxCurves.Width
        Else
            PicturePoint1.X = 0
        End If

        If RawData(0).Item(2) > 0 Then
            PicturePoint1.Y = (1 - Math.Log10(Factor * 100 * RawData(0).Item(2)) / Math.Log10(1000)) * PictureBoxCurves.Height
        End If

        For i = 1 To RawData.GetUpperBound(0)

            If RawData(i).Item(1) > 0 And RawData(i).Item(2) > 0 Then

                PicturePoint2.X = Math.Log10(RawData(i).Item(1)) / Math.Log10(publicEvents.Criteria_End) * PictureBoxCurves.Width
                PicturePoint2.Y = (1 - Math.Log10(Factor * 100 * RawData(i).Item(2)) / Math.Log10(1000)) * PictureBoxCurves.Height
                b.DrawLine(System.Drawing.Pens.Black, PicturePoint1.X, PicturePoint1.Y, PicturePoint2.X, PicturePoint2.Y)
                PicturePoint1.X = PicturePoint2.X
                PicturePoint1.Y = PicturePoint2.Y

            End If

        Next

        '---data set 3---
        RawData = dsCurves.Tables("Set 3 Curves").Select("Index = " & Criteria_Index, "Frequency ASC")

        ' Set 3 uses the same mapping and the same starting rules as set 1.
        If RawData(0).Item(1) > 0 Then
            PicturePoint1.X = Math.Log10(RawData(0).Item(1)) / Math.Log10(publicEvents.Criteria_End) * PictureBoxCurves.Width
        Else
            PicturePoint1.X = 0
        End If

        If RawData(0).Item(2) > 0 Then
            PicturePoint1.Y = (1 - Math.Log10(Factor * 100 * RawData(0).Item(2)) / Math.Log10(1000)) * PictureBoxCurves.Height
        End If

        For i = 1 To RawData.GetUpperBound(0)

            If RawData(i).Item(1) > 0 And RawData(i).Item(2) > 0 Then

                PicturePoint2.X = Math.Log10(RawData(i).Item(1)) / Math.Log10(publicEvents.Criteria_End) * PictureBoxCurves.Width
                PicturePoint2.Y = (1 - Math.Log10(Factor * 100 * RawData(i).Item(2)) / Math.Log10(1000)) * PictureBoxCurves.Height
                b.DrawLine(System.Drawing.Pens.Black, PicturePoint1.X, PicturePoint1.Y, PicturePoint2.X, PicturePoint2.Y)
                PicturePoint1.X = PicturePoint2.X
                PicturePoint1.Y = PicturePoint2.Y

            End If

        Next

        '---add the header---
        FontData = New Font("Times New Roman", 8, FontStyle.Regular)
        NewTextSize = New SizeF
        NewTextSize = b.MeasureString(My.Settings.SelectedCurve, FontData)
        ' The curve name is centred horizontally at the top: x = (width − text width) / 2.
        b.DrawString(My.Settings.SelectedCurve, FontData, Brushes.Black, (PictureBoxCurves.Width - NewTextSize.Width) / 2, 0)

        FontData.Dispose()
        b.Dispose()

        '---show the result in the picture box---
        Dim OldImage As Image = PictureBoxCurves.Image
        PictureBoxCurves.Image = bmp
        If OldImage IsNot Nothing Then OldImage.Dispose()

    End Sub

    ''' <summary>
    ''' Copies cells 0 to 5 of the entered row into the curve index, selected name, title, start,
    ''' end and units, then redraws the chart. Any exception, such as a cell that cannot convert to
    ''' Integer, is swallowed and the chart is not redrawn.
    ''' </summary>
    Private Sub CurvesDataGridView_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CurvesDataGridView.RowEnter

        Try
            ' Row changes are ignored unless the curves tab is showing.
            If PreferencesTab.SelectedTab.Name <> "VFCurves" Then
                Exit Sub
            End If

            Criteria_Index = CType(CurvesDataGridView.Rows(e.RowIndex).Cells(0).Value, Integer)
            My.Settings.SelectedCurve = CurvesDataGridView.Rows(e.RowIndex).Cells(1).Value
            Criteria_Title = CurvesDataGridView.Rows(e.RowIndex).Cells(2).Value
            publicEvents.Criteria_Start = CType(CurvesDataGridView.Rows(e.RowIndex).Cells(3).Value, Integer)
            publicEvents.Criteria_End = CType(CurvesDataGridView.Rows(e.RowIndex).Cells(4).Value, Integer)
            publicEvents.CurvesUnits = CType(CurvesDataGridView.Rows(e.RowIndex).Cells(5).Value, Integer)

            PictureBoxCurves_Paint()

        Catch Ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads a separate Curves dataset from VFCurves.xml rather than from dsCurves, opens the set 1
    ''' dialog, then copies the saved set 1 back into dsCurves.
    ''' </summary>
    Private Sub ButtonSet1Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet1Data.Click

        Dim TempDataSet As Curves

        TempDataSet = New Curves

        ' The current row's index is written into every point added below.
        publicEvents.CurrentIndex = CurvesDataGridView.CurrentRow.Cells(0).Value

        TempDataSet.ReadXml("VFCurves.xml")

        Dim RawData() As DataRow = TempDataSet.Tables("Set 1 Curves").Select("Index = " & Criteria_Index, "Frequency ASC")

        ' GetUpperBound(0) is 0 only when exactly one row matches, and -1 when none do. With a
        ' single row, one zero-amplitude point is added for each integer frequency from
        ' Criteria_Start to Criteria_End, for example 100 rows for 1 to 100, and the file is
        ' saved so the set dialog, which reads VFCurves.xml, shows them.
        If (RawData.GetUpperBound(0)) = 0 Then

            For i As Integer = publicEvents.Criteria_Start To publicEvents.Criteria_End
                Dim dr As System.Data.DataRow

                dr = TempDataSet.Set_1_Curves.NewRow()
                dr(0) = publicEvents.CurrentIndex
                dr(1) = i
                dr(2) = 0
                TempDataSet.Set_1_Curves.Rows.Add(dr)

            Next

            ' WriteXml writes every table of TempDataSet, replacing the whole file.
            TempDataSet.WriteXml("VFCurves.xml")

        End If

        ' ShowDialog blocks until the dialog closes, so ReadSetBack runs only after the dialog has
        ' finished with the file.
        VFDataSet1.ShowDialog()

        ReadSetBack(TempDataSet, "Set 1 Curves")

        ' The temporary dataset is only needed for the seeding and the read-back.
        TempDataSet.Dispose()

    End Sub

    ''' <summary>
    ''' Works like the set 1 button, but for the Set 2 Curves table and the VFDataSet2 dialog.
    ''' </summary>
    Private Sub ButtonSet2Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet2Data.Click

        Dim TempDataSet As Curves

        TempDataSet = New Curves

        publicEvents.CurrentIndex = CurvesDataGridView.CurrentRow.Cells(0).Value

        TempDataSet.ReadXml("VFCurves.xml")

        Dim RawData() As DataRow = TempDataSet.Tables("Set 2 Curves").Select("Index = " & Criteria_Index, "Frequency ASC")

        ' GetUpperBound(0) is 0 only for exactly one matching row. In that case zero-amplitude
        ' points are added for each integer frequency from Criteria_Start to Criteria_End and
        ' saved to VFCurves.xml, which the set dialog reads.
        If (RawData.GetUpperBound(0)) = 0 Then

            For i As Integer = publicEvents.Criteria_Start To publicEvents.Criteria_End
                Dim dr As System.Data.DataRow

                dr = TempDataSet.Set_2_Curves.NewRow()
                dr(0) = publicEvents.CurrentIndex
                dr(1) = i
                dr(2) = 0
                TempDataSet.Set_2_Curves.Rows.Add(dr)

            Next

            TempDataSet.WriteXml("VFCurves.xml")

        End If

        VFDataSet2.ShowDialog()

        ReadSetBack(TempDataSet, "Set 2 Curves")

        TempDataSet.Dispose()

    End Sub

    ''' <summary>
    ''' Works like the set 1 button, but for the Set 3 Curves table and the VFDataSet3 dialog.
    ''' </summary>
    Private Sub ButtonSet3Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet3Data.Click

        Dim TempDataSet As Curves

        TempDataSet = New Curves

        publicEvents.CurrentIndex = CurvesDataGridView.CurrentRow.Cells(0).Value

        TempDataSet.ReadXml("VFCurves.xml")

        Dim RawData() As DataRow = TempDataSet.Tables("Set 3 Curves").Select("Index = " & Criteria_Index, "Frequency ASC")

        ' GetUpperBound(0) is 0 only for exactly one matching row. In that case zero-amplitude
        ' points are added for each integer frequency from Criteria_Start to Criteria_End and
        ' saved to VFCurves.xml, which the set dialog reads.
        If (RawData.GetUpperBound(0)) = 0 Then

            For i As Integer = publicEvents.Criteria_Start To publicEvents.Criteria_End
                Dim dr As System.Data.DataRow

                dr = TempDataSet.Set_3_Curves.NewRow()
                dr(0) = publicEvents.CurrentIndex
                dr(1) = i
                dr(2) = 0
                TempDataSet.Set_3_Curves.Rows.Add(dr)

            Next

            TempDataSet.WriteXml("VFCurves.xml")

        End If

        VFDataSet3.ShowDialog()

        ReadSetBack(TempDataSet, "Set 3 Curves")

        TempDataSet.Dispose()

    End Sub

    ''' <summary>
    ''' A set dialog saves VFCurves.xml itself, so the named set table is read back from the file
    ''' into dsCurves, which the chart and the Save button use. The Titles table keeps any unsaved
    ''' edits.
    ''' </summary>
    Private Sub ReadSetBack(ByVal TempDataSet As Curves, ByVal SetTable As String)
        ' TempDataSet is cleared first, so ReadXml does not add the file's rows on top of the rows
        ' already loaded.
        TempDataSet.Clear()
        TempDataSet.ReadXml("VFCurves.xml")
        ' The target table is emptied before Merge, so it ends up holding just the file's rows,
        ' including removals made in the dialog.
        dsCurves.Tables(SetTable).Clear()
        dsCurves.Tables(SetTable).Merge(TempDataSet.Tables(SetTable))
    End Sub

    Private Sub ButtonRestoreCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRestoreCurves.Click

        ' Only a Yes answer does anything; the No branch is empty.
        If MsgBox("This action will replace the existing curves data file.  Are you sure?", CType((MsgBoxStyle.YesNo + MsgBoxStyle.Question), MsgBoxStyle)) = MsgBoxResult.No Then

        Else

            ' The grid is unbound while dsCurves is cleared and refilled by
            ' publicEvents.PopulateCurvesDatabase, then rebound to Titles.
            CurvesDataGridView.DataSource = Nothing
            dsCurves.Clear()
            publicEvents.PopulateCurvesDatabase(dsCurves)

            ' Set datasource to the datagridview.
            CurvesDataGridView.DataSource = dsCurves.Titles
            ' Sorts by the third column, which the conversion fills from Title, and hides column
            ' 0. That hidden column holds Index, which RowEnter still reads as cell 0.
            CurvesDataGridView.Sort(CurvesDataGridView.Columns(2), ListSortDirection.Ascending)
            CurvesDataGridView.Columns(0).Visible = False

        End If

    End Sub

    Private Sub ButtonSaveRemote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveRemote.Click

        ' Overwrites the file at RemotePath with the current contents of dsRemote.
        Dim xmlOut = New System.IO.StreamWriter(My.Settings.RemotePath)
        xmlOut.Write(dsRemote.GetXml)
        xmlOut.Flush()
        xmlOut.Close()

    End Sub

    ''' <summary>
    ''' Lets the user name a new remote-access XML file, remembers it as RemotePath, creates it
    ''' empty and binds the grid to whatever loads from it.
    ''' </summary>
    Private Sub ButtonCreateRemote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreateRemote.Click

        With SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = ".xml"
            .Filter = "XML File|*.xml"
            .InitialDirectory = My.Settings.RemotePath
            .OverwritePrompt = True
            .Title = "Specify New Remote Access Data File Name"
        End With

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' RemotePath is stored before the file is created, so the save button writes to this
            ' new file from now on.
            My.Settings.RemotePath = SaveFileDialog1.FileName

            ' As in the converters, a writer that is created and closed leaves an empty file at
            ' the chosen path.
            Dim sw As XmlWriter = XmlWriter.Create(My.Settings.RemotePath)
            sw.Close()

            ' Any failure while loading is ignored without a message, leaving dsRemote cleared.
            Try

                dsRemote.Clear()

                'connect XML data file and populate dataset
                dsRemote.ReadXml(My.Settings.RemotePath)

                'set datagridview datasource 
                RemoteDataDataGridView.DataSource = dsRemote.Tables(0)

            Catch ex As Exception

            End Try

        End If

    End Sub


End Class
