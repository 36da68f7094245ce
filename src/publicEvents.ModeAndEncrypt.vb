Partial Module publicEvents

    ''' <summary>
    ''' Applies the saved program mode to the UI. It checks the matching radio button on
    ''' ProgramMode, then shows or collapses ribbon chunks, buttons, menu items and tabs on
    ''' MainForm, so each mode exposes a fixed set of features. It reads only
    ''' My.Settings.ProgramMode, so a caller switching modes must update that setting first.
    ''' </summary>
    Public Sub SetMode()
        ' Any value other than "Basic" or "Intermediate", including an empty setting, falls to
        ' Case Else and gets the full advanced layout.
        Select Case My.Settings.ProgramMode
            Case "Basic"
                ' Checking the radio button keeps ProgramMode's selection in step with the stored
                ' setting.
                With ProgramMode
                    .RadioButtonBasic.Checked = True
                End With
                With MainForm
                    ' Basic collapses all of the optional features listed here. It never touches
                    ' RRBSpecialAnalyses or RadRibbonBarChunkAutoReport, so those keep whatever
                    ' visibility the previous call gave them.
                    .RadRibbonBarCommandTabABW.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RadRibbonBarChunkTerminal.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RadRibbonBarChunkProgram.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RadMenuItemAdvanced.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RadMenuItemUpload.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RadRibbonBarChunkAutoReceive.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RRBAlphaBlast.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RRBAnalyze.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RRBExcel.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RRBSaveasText.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RRBMergeBargraph.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    ' Tab headers are fetched from the tab strip's Items by their name string, so
                    ' these keys must match the tab names exactly.
                    .RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabAdvanced").Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabABW").Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .Refresh()
                End With
            ' Intermediate shows the terminal, program, upload, analysis and export features. It
            ' keeps ABW, auto-receive, AlphaBlast, special analyses and auto-report collapsed.
            Case "Intermediate"
                With ProgramMode
                    .RadioButtonIntermediate.Checked = True
                End With
                With MainForm
                    .RadRibbonBarCommandTabABW.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RadRibbonBarChunkTerminal.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RadRibbonBarChunkProgram.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RadMenuItemAdvanced.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RadMenuItemUpload.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RadRibbonBarChunkAutoReceive.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RRBAlphaBlast.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RRBAnalyze.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RRBExcel.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RRBSaveasText.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RRBMergeBargraph.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RRBSpecialAnalyses.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabAdvanced").Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RadRibbonBarChunkAutoReport.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabABW").Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    .Refresh()
                End With
            ' Advanced shows everything. The one exception is the ABW tab header, which depends on
            ' whether an ABW code has been stored.
            Case Else
                With ProgramMode
                    .RadioButtonAdvanced.Checked = True
                End With
                With MainForm
                    .RadRibbonBarCommandTabABW.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RadRibbonBarChunkTerminal.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RadRibbonBarChunkProgram.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RadMenuItemAdvanced.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RadMenuItemUpload.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RadRibbonBarChunkAutoReceive.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RRBAlphaBlast.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RRBAnalyze.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RRBExcel.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RRBSaveasText.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RRBSpecialAnalyses.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RRBMergeBargraph.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    .RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabAdvanced").Visibility = Telerik.WinControls.ElementVisibility.Visible
                    ' An empty ABWCode keeps the ABW tab header collapsed, even though
                    ' RadRibbonBarCommandTabABW was made visible above.
                    If My.Settings.ABWCode.Length = 0 Then
                        .RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabABW").Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    Else
                        .RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabABW").Visibility = Telerik.WinControls.ElementVisibility.Visible
                    End If
                    .RadRibbonBarChunkAutoReport.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    ' Refresh forces an immediate repaint, so the changed visibility shows at
                    ' once.
                    .Refresh()
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Reports whether unread input is waiting on the active connection. That is the TCP client's
    ''' network stream when UseTCP is set, and otherwise the serial port's receive buffer. Any
    ''' exception, such as one from a port that is not open or a client that is not connected, is
    ''' swallowed and reported as False, so callers can poll it without handling errors.
    ''' </summary>
    Public Function dataflag() As Boolean
        Dim retdata As Boolean = False
        Try
            If UseTCP Then
                ' DataAvailable only inspects the stream; it neither blocks nor consumes any data.
                If PortForm.tcpClient.GetStream.DataAvailable Then retdata = True
            Else
                If PortForm.serialport1.bytestoread > 0 Then retdata = True
            End If
        Catch ex As Exception
        End Try
        Return retdata
    End Function


    ''' <summary>
    ''' Encrypts dataString with Triple DES under a fixed key and IV and writes the ciphertext to
    ''' dataFile. Because the append flag is False, any existing file is replaced. Reading the file
    ''' back requires the same key and IV, then UTF-8 decoding.
    ''' </summary>
    Public Sub Encrypt(ByVal dataString As String, ByVal dataFile As String)
        Dim bytes() As Byte
        Dim objStream As System.Security.Cryptography.CryptoStream = Nothing
        Dim objMemory As System.IO.MemoryStream
        Dim objCrypto As System.Security.Cryptography.TripleDESCryptoServiceProvider

        ' The key and initialization vector values need to remain the same between processes
        ' It is recommended to pick your own values

        Dim key() As Byte = {&H10, &H11, &H12, &H13, &H14, &H15, &H16, &H17, &H18, &H19, &H1A, &H1B, &H1C, &H1D, &H1E, &H1F, &H20, &H21, &H22, &H23, &H24, &H25, &H26, &H27}
        Dim iv() As Byte = {&H30, &H31, &H32, &H33, &H34, &H35, &H36, &H37}

        ' The provider defaults to CBC mode with PKCS7 padding, so the output is the UTF-8 length
        ' rounded up to the next multiple of 8 bytes. For example, 13 bytes of text become 16, and
        ' exactly 16 bytes become 24, because a full padding block is added.
        objCrypto = New System.Security.Cryptography.TripleDESCryptoServiceProvider()

        objMemory = New System.IO.MemoryStream()
        'Convert the string to binary bytes using UTF8 Encoding
        bytes = System.Text.Encoding.UTF8.GetBytes(dataString)

        ' Write data to the crypto stream
        objStream = New System.Security.Cryptography.CryptoStream(objMemory, objCrypto.CreateEncryptor(key, iv), System.Security.Cryptography.CryptoStreamMode.Write)
        objStream.Write(bytes, 0, bytes.Length)
        ' FlushFinalBlock pads and writes the last block into objMemory. Without it, the final
        ' block would be missing and the file could not be decrypted.
        objStream.FlushFinalBlock()
        bytes = objMemory.ToArray()
        ' Save to file like normal
        My.Computer.FileSystem.WriteAllBytes(dataFile, objMemory.ToArray, False)
        ' ToArray returns a new array, so the bytes already handed to WriteAllBytes are unaffected
        ' by closing the memory stream.
        objMemory.Close()

    End Sub

End Module
