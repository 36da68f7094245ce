Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Diagnostics.FileVersionInfo
Imports System.Text

Partial Public Class Preferences
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shared Click handler for all seven position buttons. The button's caption itself becomes
    ''' LogoPosition, so each caption must match a Case string in PositionLogo exactly, or the logo
    ''' falls back to the top-left corner.
    ''' </summary>
    Private Sub SelectLogoPosition(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles RadioButtonBottomRight.Click, RadioButtonTopRight.Click, RadioButtonTopLeft.Click, _
RadioButtonTopCenter.Click, RadioButtonBottomLeft.Click, RadioButtonBottomCenter.Click, RadioButtonManual.Click
        Dim Position As RadioButton
        Position = CType(sender, RadioButton)
        My.Settings.LogoPosition = Position.Text
        PositionLogo()
    End Sub

    ''' <summary>
    ''' Lets the user pick a logo image and loads it as MyLogo. It shows the logo's size in the unit
    ''' chosen in settings, taking 100 pixels as one inch, and re-checks the radio button for the
    ''' stored position. It then redraws the preview. For example, a 250 pixel wide image shows
    ''' "2.50" inches, or 2.54*250/100 = 6.35, displayed as "6.4" cm.
    ''' </summary>
    Private Sub ButtonLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonLogo.Click

        OpenFileDialog1.Title = "Find Logo File"
        OpenFileDialog1.Filter = "Graphics Files|*.bmp;*.jpg;*.gif"
        ' An empty path is replaced with the application folder so GetDirectoryName below has a
        ' path to work from. When a file was chosen before, GetDirectoryName strips the file name,
        ' so the dialog opens in that file's folder.
        If Len(My.Settings.LogoPath) = 0 Then
            My.Settings.LogoPath = My.Application.Info.DirectoryPath
        End If
        OpenFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(My.Settings.LogoPath)
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.LogoPath = OpenFileDialog1.FileName
            ' The old image is kept until the new Bitmap is built and is disposed only after that.
            ' If loading fails, MyLogo keeps its previous image.
            Dim OldLogo As Image = MyLogo
            MyLogo = New Drawing.Bitmap(My.Settings.LogoPath)
            If OldLogo IsNot Nothing Then OldLogo.Dispose()
            If My.Settings.Units = Unit.English Then
                Label8.Text = "Width (in)"
                Label9.Text = "Height (in)"
                TextBoxLogoWidth.Text = Format(MyLogo.Width / 100, "0.00")
                TextBoxLogoHeight.Text = Format(MyLogo.Height / 100, "0.00")
            Else
                Label8.Text = "Width (cm)"
                Label9.Text = "Height (cm)"
                TextBoxLogoWidth.Text = Format(2.54 * MyLogo.Width / 100, "0.0")
                TextBoxLogoHeight.Text = Format(2.54 * MyLogo.Height / 100, "0.0")
            End If
            ' Settings hold the size in pixels, which PositionLogo uses as its drawing size. The
            ' text boxes only show the converted values.
            My.Settings.LogoWidth = MyLogo.Width
            My.Settings.LogoHeight = MyLogo.Height
            ' Setting Checked on a radio button does not raise its Click event, so
            ' SelectLogoPosition does not run here and PositionLogo is called explicitly below.
            ' The "Manual" position has no case here, so its button is left as it is.
            Select Case My.Settings.LogoPosition
                Case "Top Left"
                    RadioButtonTopLeft.Checked = True

                Case "Top Center"
                    RadioButtonTopCenter.Checked = True

                Case "Top Right"
                    RadioButtonTopRight.Checked = True

                Case "Bottom Left"
                    RadioButtonBottomLeft.Checked = True

                Case "Bottom Center"
                    RadioButtonBottomCenter.Checked = True

                Case "Bottom Right"
                    RadioButtonBottomRight.Checked = True
            End Select
            PositionLogo()
        End If
    End Sub

    ''' <summary>
    ''' Converts the typed size back to pixels, the inverse of the display in ButtonLogo_Click. For
    ''' example, "6.4" cm gives 6.4*100/2.54 = 251.97, which CInt rounds to 252, while "2.50" inches
    ''' gives 250.
    ''' </summary>
    Private Sub ButtonLogoApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonLogoApply.Click
        My.Settings.LogoWidth = CInt(CDbl(TextBoxLogoWidth.Text) * 100 / If(My.Settings.Units = Unit.English, 1, 2.54))
        My.Settings.LogoHeight = CInt(CDbl(TextBoxLogoHeight.Text) * 100 / If(My.Settings.Units = Unit.English, 1, 2.54))

        PositionLogo()
    End Sub

    Private Sub CheckBoxLogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CheckBoxLogo.CheckedChanged
        My.Settings.UseLogo = CheckBoxLogo.Checked
        ' Clearing the path means the next ButtonLogo_Click starts its dialog from the application
        ' folder.
        If CheckBoxLogo.Checked = False Then
            My.Settings.LogoPath = ""
        End If

    End Sub
    ''' <summary>
    ''' Builds a white bitmap the size of PictureBoxLogo and draws MyLogo on it, scaled to LogoWidth
    ''' by LogoHeight at the anchor named by LogoPosition. The result replaces the preview image.
    ''' Coordinates are preview pixels. For example, in a 400 pixel wide box a 100 pixel logo
    ''' centred gets x = 200 - 50 = 150, and right-aligned gets x = 300. If MyLogo is Nothing,
    ''' DrawImage throws and the error text is shown in the Catch.
    ''' </summary>
    Private Sub PositionLogo()
        Dim NewPic As Bitmap
        Dim MyGraph As Graphics

        NewPic = New Drawing.Bitmap(PictureBoxLogo.Width, PictureBoxLogo.Height)

        Try
            MyGraph = Graphics.FromImage(NewPic)
            MyGraph.Clear(Color.White)
            Select Case My.Settings.LogoPosition
                Case "Top Center"
                    MyGraph.DrawImage(MyLogo, CInt((PictureBoxLogo.Width / 2) - (My.Settings.LogoWidth / 2)), 0, My.Settings.LogoWidth, My.Settings.LogoHeight)

                Case "Top Right"
                    MyGraph.DrawImage(MyLogo, PictureBoxLogo.Width - My.Settings.LogoWidth, 0, My.Settings.LogoWidth, My.Settings.LogoHeight)

                Case "Bottom Left"
                    MyGraph.DrawImage(MyLogo, 0, PictureBoxLogo.Height - My.Settings.LogoHeight, My.Settings.LogoWidth, My.Settings.LogoHeight)

                Case "Bottom Center"
                    MyGraph.DrawImage(MyLogo, CInt((PictureBoxLogo.Width / 2) - (My.Settings.LogoWidth / 2)), PictureBoxLogo.Height - My.Settings.LogoHeight, My.Settings.LogoWidth, My.Settings.LogoHeight)

                Case "Bottom Right"
                    MyGraph.DrawImage(MyLogo, PictureBoxLogo.Width - My.Settings.LogoWidth, PictureBoxLogo.Height - My.Settings.LogoHeight, My.Settings.LogoWidth, My.Settings.LogoHeight)

                ' Matched against the Manual button's caption, since that caption is what
                ' SelectLogoPosition stores. LogoHorizontal and LogoVertical are in the same
                ' hundredths of an inch that ButtonApplyManual_Click writes.
                Case RadioButtonManual.Text
                    MyGraph.DrawImage(MyLogo, My.Settings.LogoHorizontal, My.Settings.LogoVertical, My.Settings.LogoWidth, My.Settings.LogoHeight)

                ' "Top Left", an empty value and any unrecognised position all draw at the origin.
                Case Else
                    MyGraph.DrawImage(MyLogo, 0, 0, My.Settings.LogoWidth, My.Settings.LogoHeight)

            End Select
            ' The Graphics is released before the bitmap is shown. The old preview is disposed
            ' after the swap, unless it is MyLogo itself, which later redraws still need.
            MyGraph.Dispose()
            Dim OldPic As Image = PictureBoxLogo.Image
            PictureBoxLogo.Image = NewPic
            If OldPic IsNot Nothing AndAlso OldPic IsNot MyLogo Then OldPic.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    Private Sub CheckBoxAlphaBlast_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CheckBoxAlphaBlast.CheckedChanged
        ' The filter range boxes can be edited only while the filter flag is on. Their values are
        ' read back in Preferences_FormClosing.
        My.Settings.FilterABW = CheckBoxAlphaBlast.Checked
        If My.Settings.FilterABW = True Then
            TextBoxFilterFrom.Enabled = True
            TextBoxFilterTo.Enabled = True
        Else
            TextBoxFilterFrom.Enabled = False
            TextBoxFilterTo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the entered authorization code against the computer serial number. Steps run in this
    ''' order: empty input is rejected, and the trial keyword is accepted before a built-in cutoff,
    ''' which also shows the ribbon tab. A stored trial code that has expired is cleared. Otherwise
    ''' the serial text is encrypted with TripleDES and each cipher byte is turned into decimal
    ''' digits. The entered code must match those digits as described below, and the result sets or
    ''' clears ABWCode.
    ''' </summary>
    Private Sub ButtonABWCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonABWCode.Click
        Dim CryptStream As System.Security.Cryptography.CryptoStream
        Dim utf8buffer() As Byte
        Dim dst() As Byte
        Dim tempABWSN As String
        Dim ms As MemoryStream

        If Len(TextBoxABWCode.Text) = 0 Then
            MsgBox("There is nothing entered in the Authorization Code text box.", vbExclamation)
            Exit Sub
        End If
        If LCase(TextBoxABWCode.Text) = "trialpartner" And Now < #12/1/2010# Then
            MsgBox("This authorization will expire on December 1, 2010.", vbInformation)
            My.Settings.ABWCode = "trialpartner"
            MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabABW").Visibility = Telerik.WinControls.ElementVisibility.Visible
            Exit Sub
        End If

        ' This tests the stored code, not the entered one, and is reached only when the entered
        ' text did not pass the trial check above.
        If LCase(My.Settings.ABWCode) = "trialpartner" And Now >= #12/1/2010# Then
            MsgBox("The Alpha-Blast authorization has expired.  Contact Fabrikam to purchase a license.", vbExclamation)
            My.Settings.ABWCode = ""
            Exit Sub
        End If
        ' ASCII gives one byte per character. TripleDES accepts only a 16- or 24-byte key and an
        ' 8-byte IV, so a change in either string's length makes CreateEncryptor throw.
        Dim Key() As Byte = Encoding.ASCII.GetBytes("PLACEHOLDER-KEY-24-BYTES")

        Dim IV() As Byte = Encoding.ASCII.GetBytes("IV-PHOLD")

        CryptStream = Nothing
        Dim alg As System.Security.Cryptography.TripleDESCryptoServiceProvider
        alg = New System.Security.Cryptography.TripleDESCryptoServiceProvider
        ms = New MemoryStream()

        ' encode computer SN to byte array
        utf8buffer = System.Text.Encoding.UTF8.GetBytes(TextBoxComputerSN.Text)

        ' With the provider's default padding, the cipher length is the input rounded up to the
        ' next multiple of 8 bytes. For example, a 10-byte serial gives 16 bytes.
        CryptStream = New System.Security.Cryptography.CryptoStream(ms, alg.CreateEncryptor(Key, IV), System.Security.Cryptography.CryptoStreamMode.Write)

        ' write buffer to crypto stream
        CryptStream.Write(utf8buffer, 0, utf8buffer.Length)

        ' close crypto stream and read in encoded results
        CryptStream.FlushFinalBlock()

        ' FlushFinalBlock above writes the last padded block, so ToArray returns the complete
        ' cipher text only after it.
        dst = ms.ToArray

        ms.Close()
        ' decode byte array back to string
        tempABWSN = ""

        ' Each byte is written in decimal with no padding or separator, taking one to three
        ' digits. For example, bytes 7 and 200 give "7200", so the string length varies with the
        ' byte values.
        For i As Integer = 0 To dst.GetUpperBound(0)
            tempABWSN = tempABWSN & dst(i).ToString()
        Next
        ' For a digit string of ten or more characters, only the first ten characters of the
        ' entered code are checked, and they may appear anywhere in it. For example,
        ' "1234567890123" accepts a code starting "4567890123". The full entered text is what gets
        ' stored.
        If tempABWSN.Length >= 10 Then
            If InStr(tempABWSN, Microsoft.VisualBasic.Left(TextBoxABWCode.Text, 10)) > 0 Then
                MsgBox("The authorization code is valid.", vbInformation)
                My.Settings.ABWCode = TextBoxABWCode.Text
            ElseIf LCase(TextBoxABWCode.Text) = "trialpartner" And Now < #12/1/2010# Then
            Else
                MsgBox("The authorization code is invalid.", vbExclamation)
                My.Settings.ABWCode = ""
            End If
        Else
            ' A digit string shorter than ten characters must equal the entered code exactly.
            If TextBoxABWCode.Text = tempABWSN Then
                MsgBox("The authorization code is valid.", vbInformation)
                My.Settings.ABWCode = TextBoxABWCode.Text
            ElseIf LCase(TextBoxABWCode.Text) = "trialpartner" And Now < #12/1/2010# Then
            Else
                MsgBox("The authorization code is invalid.", vbExclamation)
                My.Settings.ABWCode = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores only the port number, which SetupCommunications prefixes with "COM" again. The length
    ''' arithmetic keeps what follows "COM". For example, with "COM12", 5 - 1 - 2 = 2 gives "12".
    ''' CInt then requires that suffix to be numeric.
    ''' </summary>
    Private Sub ListBoxComPort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxComPort.Click
        If ListBoxComPort.SelectedItem Is Nothing Then Exit Sub
        My.Settings.DefaultComPort = CStr(CInt(Microsoft.VisualBasic.Right(CStr(ListBoxComPort.SelectedItem), Len(ListBoxComPort.SelectedItem) - InStr(CStr(ListBoxComPort.SelectedItem), "COM") - 2)))
    End Sub

    Private Sub CheckBoxDTR_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CheckBoxDTR.CheckedChanged
        My.Settings.EnableDTR = CheckBoxDTR.Checked
    End Sub

    ''' <summary>
    ''' Each Whatis control swaps the form's cursor to the help cursor on hover and back to the
    ''' default on leave. The same pair repeats for every such control below.
    ''' </summary>
    Private Sub WhatisCalDate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles WhatisCalDate.MouseHover
        Cursor = Cursors.Help
    End Sub

    Private Sub WhatisCalDate_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles WhatisCalDate.MouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub WhatisPeaks_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles WhatisPeaks.MouseHover
        Cursor = Cursors.Help
    End Sub

    Private Sub WhatisPeaks_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles WhatisPeaks.MouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub WhatisCom_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisCom.MouseHover
        Cursor = Cursors.Help
    End Sub

    Private Sub WhatisCom_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisCom.MouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub WhatisBaud_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisBaud.MouseHover
        Cursor = Cursors.Help
    End Sub

    Private Sub WhatisBaud_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisBaud.MouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub WhatisTimeout_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisTimeout.MouseHover
        Cursor = Cursors.Help
    End Sub

    Private Sub WhatisTimeout_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisTimeout.MouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub WhatisLatency_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.Help
    End Sub

    Private Sub WhatisLatency_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.Default
    End Sub


    Private Sub WhatisDTR_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisDTR.MouseHover
        Cursor = Cursors.Help
    End Sub


    Private Sub WhatisDTR_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WhatisDTR.MouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub WhatisHLPivot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatisHLPivot.Click
        MsgBox("The HL Pivot Frequency determines how the high/low frequency ratio is calculated.  The default value of 10 means that the frequency content above 10 hertz is ratioed to the frequency content at and below 10 hertz.  In general, the higher the overall frequency content, the higher the high/low ratio.", vbInformation)
    End Sub

    ''' <summary>
    ''' Converts the typed offsets to hundredths of an inch, then rewrites the boxes from the
    ''' rounded values so they show what was stored. For example, "3.3" cm gives 129.92, which
    ''' rounds to 130 and is shown again as "3.3". Any conversion failure, even on the second box
    ''' only, resets both to 50 and 0, shown as "0.50"/"0.00" inches or "1.3"/"0.0" cm. PositionLogo
    ''' handles its own errors, so they do not reach this Catch.
    ''' </summary>
    Private Sub ButtonApplyManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApplyManual.Click
        Try
            My.Settings.LogoHorizontal = CInt(100 * CDbl(TextBoxLogoHorizontal.Text) / If(My.Settings.Units = Unit.English, 1, 2.54))
            My.Settings.LogoVertical = CInt(100 * CDbl(TextBoxLogoVertical.Text) / If(My.Settings.Units = Unit.English, 1, 2.54))
            If My.Settings.Units = Unit.English Then
                TextBoxLogoHorizontal.Text = Format(My.Settings.LogoHorizontal / 100, "0.00")
                TextBoxLogoVertical.Text = Format(My.Settings.LogoVertical / 100, "0.00")
            Else
                TextBoxLogoHorizontal.Text = Format(2.54 * My.Settings.LogoHorizontal / 100, "0.0")
                TextBoxLogoVertical.Text = Format(2.54 * My.Settings.LogoVertical / 100, "0.0")
            End If

            PositionLogo()
            MsgBox("The manual position values have been applied.", vbInformation)
        Catch ex As Exception
            MsgBox("One or both values are invalid.  They will be reset to defaults,", _
                   vbExclamation)
            My.Settings.LogoHorizontal = 50
            My.Settings.LogoVertical = 0
            If My.Settings.Units = Unit.English Then
                TextBoxLogoHorizontal.Text = Format(My.Settings.LogoHorizontal / 100, "0.00")
                TextBoxLogoVertical.Text = Format(My.Settings.LogoVertical / 100, "0.00")
            Else
                TextBoxLogoHorizontal.Text = Format(2.54 * My.Settings.LogoHorizontal / 100, "0.0")
                TextBoxLogoVertical.Text = Format(2.54 * My.Settings.LogoVertical / 100, "0.0")
            End If

        End Try
    End Sub


    ''' <summary>
    ''' Chooses the help topic by the selected tab's Name. Names must match these strings exactly;
    ''' any other tab shows no help.
    ''' </summary>
    Private Sub PictureBoxGeneralHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Select Case PreferencesTab.SelectedTab.Name
            Case "General"
                Help.ShowHelp(Me, "SDAV10.chm", HelpNavigator.TopicId, "105")
            Case "Communications"
                Help.ShowHelp(Me, "SDAV10.chm", HelpNavigator.TopicId, "110")
            Case "Velocity-Frequency Curves"
                Help.ShowHelp(Me, "SDAV10.chm", HelpNavigator.TopicId, "115")
            Case "Headings"
                Help.ShowHelp(Me, "SDAV10.chm", HelpNavigator.TopicId, "120")
            Case "Colors"
                Help.ShowHelp(Me, "SDAV10.chm", HelpNavigator.TopicId, "125")
            Case "Remote Phone Numbers"
                Help.ShowHelp(Me, "SDAV10.chm", HelpNavigator.TopicId, "130")
            Case "Summary Report"
                Help.ShowHelp(Me, "SDAV10.chm", HelpNavigator.TopicId, "135")
            Case "Logo"
                Help.ShowHelp(Me, "SDAV10.chm", HelpNavigator.TopicId, "140")
            Case "Alpha-Blast Signature Analysis"
                Help.ShowHelp(Me, "SDAV10.chm", HelpNavigator.TopicId, "145")
            Case "Special Seismograph Gains"
                Help.ShowHelp(Me, "SDAV10.chm", HelpNavigator.TopicId, "150")
        End Select

    End Sub

    Private Sub SaveHeadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveHeadings.Click
        Try
            ' The row being typed is written too.
            HeadingDataGridView.EndEdit()
            ' Pushes the current row into the bound table so GetXml below includes it.
            BindingContext(HeadingDataGridView.DataSource).EndCurrentEdit()
            Using Writer As New StreamWriter(My.Settings.HeadingsPath)
                ' GetXml returns the data without a schema. The StreamWriter replaces any existing
                ' file at HeadingsPath.
                Writer.Write(dsHeadings.GetXml)
                Writer.Flush()
                Writer.Close()
            End Using
        Catch ex As Exception
            MsgBox("There was a problem saving the headings.  The error is" & vbLf & vbLf & ex.Message, _
                   MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Creates an empty headings file at a chosen path, makes it the current one, and reloads it
    ''' into the grid.
    ''' </summary>
    Private Sub ButtonCreateHeadingXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreateHeadingXML.Click
        Dim wr As Xml.XmlWriter
        With SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = ".xml"
            .Filter = "XML File|*.xml"
            .InitialDirectory = My.Settings.HeadingsPath
            .OverwritePrompt = True
            .Title = "Specify New Headings Data File Name"

        End With
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            My.Settings.HeadingsPath = SaveFileDialog1.FileName
            Try

                ' Clear removes rows but keeps the tables and columns, so Tables(0) still exists
                ' to bind after the reload.
                dsHeadings.Clear()
                wr = Xml.XmlWriter.Create(My.Settings.HeadingsPath)
                Using wr
                    dsHeadings.WriteXml(wr)
                    wr.Close()
                End Using
                ' DTDs are ignored and no resolver is set, so the reader fetches no external
                ' entities while reading.
                Using reader As Xml.XmlReader = Xml.XmlReader.Create(My.Settings.HeadingsPath, New Xml.XmlReaderSettings With {.DtdProcessing = Xml.DtdProcessing.Ignore, .XmlResolver = Nothing})
                    dsHeadings.ReadXml(reader)
                End Using
                HeadingDataGridView.DataSource = dsHeadings.Tables(0)
            Catch ex As Exception
                MsgBox("There was a problem creating the new Headings XML data file.  The error is" & vbLf & vbLf & ex.Message, _
                       MsgBoxStyle.Critical)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Opens an existing headings file, records its path in settings and the text box, and binds
    ''' its first table to the grid.
    ''' </summary>
    Private Sub ButtonFindHeadingXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFindHeadingXML.Click
        OpenFileDialog1.Title = "Open Headings XML Data File"
        OpenFileDialog1.Filter = "XML File|*.xml"
        ' Presetting FileName opens the dialog on the current headings file.
        OpenFileDialog1.FileName = My.Settings.HeadingsPath
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            My.Settings.HeadingsPath = OpenFileDialog1.FileName
            TextBoxHeadings.Text = My.Settings.HeadingsPath
            Try
                ' Rows are cleared first, so the file's rows replace the old ones instead of being
                ' added to them.
                dsHeadings.Clear()
                Using reader As Xml.XmlReader = Xml.XmlReader.Create(My.Settings.HeadingsPath, New Xml.XmlReaderSettings With {.DtdProcessing = Xml.DtdProcessing.Ignore, .XmlResolver = Nothing})
                    dsHeadings.ReadXml(reader)
                End Using
                HeadingDataGridView.DataSource = dsHeadings.Tables(0)

            Catch ex As Exception
                MsgBox("There was a problem opening the selected Headings XML data source.  It may not be the correct file.  The error is" & vbLf & vbLf & ex.Message, _
                       MsgBoxStyle.Critical)
            End Try

        End If
    End Sub


End Class
