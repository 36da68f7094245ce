' Runs request/response exchanges with a seismograph over a caller-supplied stream. Each routine
' builds a command in the shared SendData array, logs it to CaptureBuffer, and writes and flushes
' it. It then polls dataflag() and adds Latin-1 text to the shared Buffer until a reply marker
' appears, a cancel flag is set, or My.Settings.ResponseTimeout seconds pass since Start. Results
' go back through module-level state such as Found, Status and TransducerGain rather than return
' values. GetSummary hands its reply to ParseSummary, and GetEvent hands an event record to
' Decompression or Decompresssum_Bar.
Imports System.Threading

Partial Module publicEvents

	''' <summary>
	''' RecordNumber needs at least three characters, because Mid past the end returns an empty
	''' string and Asc raises an error on it.
	''' </summary>
	Public Sub GetEvent(ByVal RecordNumber As String, ByVal stream As Object)
		Dim a As Byte()
		Dim i As Long
		Dim Bytes(1024) As Byte
		Dim BytesRec As Integer = 0

		Found = False

		If NeedMaintenanceMode Then
			' Maintenance mode puts the three record characters first with the command bytes after
			' them; normal mode puts two command bytes before them. Both end in a carriage return
			' (13).
			ReDim SendData(6)
			SendData(0) = Asc(Mid(RecordNumber, 1, 1))
			SendData(1) = Asc(Mid(RecordNumber, 2, 1))
			SendData(2) = Asc(Mid(RecordNumber, 3, 1))
			SendData(3) = 32
			SendData(4) = 89
			SendData(5) = 68
			SendData(6) = 13
		Else
			ReDim SendData(5)
			SendData(0) = 42
			SendData(1) = 89
			SendData(2) = Asc(Mid(RecordNumber, 1, 1))
			SendData(3) = Asc(Mid(RecordNumber, 2, 1))
			SendData(4) = Asc(Mid(RecordNumber, 3, 1))
			SendData(5) = 13

		End If

		Found = False
		CaptureBuffer = CaptureBuffer & Convert.ToBase64String(SendData)
		stream.Write(SendData, 0, UBound(SendData) + 1)
		stream.flush()
		Buffer = ""
		' Start is reset on every chunk received, so the timeout measures silence rather than
		' total download time; each pass also sleeps one second.
		Start = DateAndTime.Timer

		Do
			If dataflag() = True Then
				BytesRec = stream.Read(Bytes, 0, Bytes.Length)
				' Code page 28591 maps each byte to one character, so the binary record survives
				' the trip into a string and back through GetBytes.
				Buffer = Buffer & System.Text.Encoding.GetEncoding(28591).GetString(Bytes, 0, BytesRec)
				Start = DateAndTime.Timer
			End If

			Thread.Sleep(1000)
			My.Application.DoEvents()
			If CancelDownload = True Or Status = "Data Overwritten" Then Exit Do
			' "NO EVENT" for record 000 gives Status "000"; for any other number it gives
			' "Finished". Both return before the Bad Download check at the end.
			If InStr(Buffer, "NO EVENT") > 0 And RecordNumber = "000" Then
				Status = "000"
				Found = True
				Exit Sub
			End If
			If InStr(Buffer, "NO EVENT") > 0 Then
				Status = "Finished"
				Found = True
				Exit Sub
			End If

			If dataflag() = False Then
				' A record counts as complete when no data is pending and an "OK" line follows the
				' first "#". The buffer is then cut to start at that "#": "xx#abcOK"+CRLF (10
				' characters, "#" at 3) keeps the last 8.
				If InStr(Buffer, "#") > 0 And InStrRev(Buffer, "OK" & vbCrLf) > InStr(Buffer, "#") Then
					Buffer = Microsoft.VisualBasic.Right(Buffer, Len(Buffer) - InStr(Buffer, "#") + 1)

					If OperatingMode = "Wave" Then

						a = System.Text.Encoding.GetEncoding(28591).GetBytes(Buffer)

						My.Computer.FileSystem.WriteAllBytes("temp.dtb", a, False)
						' Status is cleared so the value Decompression leaves decides the outcome.
						Status = ""
						RecordDate = Now()

						Decompression("temp.dtb", True)
						My.Application.DoEvents()

						If CancelDownload = True Then Exit Sub

						If Status = "OK" Then

							' Channel 1 samples from 513 to 50 before the end are checked against
							' MaxAmp(1), and any larger one marks Conflict. With 50 or fewer
							' samples the check is skipped.
							If Samples > 50 Then
								For i = 513 To Samples - 50
									If Math.Abs(Wave(1, i)) > MaxAmp(1) Then
										Status = "Conflict"
										Exit For
									End If
								Next i
							End If

						Else
							If Status <> "Data Overwritten" Then Status = "Failed"
						End If

						' A failed delete is ignored so the result stands.
						Try
							My.Computer.FileSystem.DeleteFile("temp.dtb")
						Catch ex As Exception

						End Try

						Found = True

						Exit Do
					Else
						' Bar graph: the record is complete; it is read whole (its date, and its bars for a preview).
						My.Computer.FileSystem.WriteAllBytes("temp.bar", System.Text.Encoding.GetEncoding(28591).GetBytes(Buffer), False)
						Decompresssum_Bar("temp.bar")
						My.Computer.FileSystem.DeleteFile("temp.bar")
						Status = "OK"
						Found = True
						Exit Do
					End If
				End If
			End If


		Loop While (DateAndTime.Timer - Start <= My.Settings.ResponseTimeout)
		' A record that never came complete is a bad download; the statuses set above are kept.
		If Status <> "OK" And Status <> "Data Overwritten" And Status <> "Conflict" And Status <> "Failed" Then Status = "Bad Download"
	End Sub

	''' <summary>
	''' Sends the text command one byte per character and waits for a reply naming a gain.
	''' TransducerGain stays -1 on timeout or CancelFind, and write and read errors are swallowed.
	''' </summary>
	Public Sub GetTransducerGain(ByVal stream As Object)
		Dim i As Integer
		Dim Bytes(1024) As Byte
		Dim BytesRec As Integer = 0
		Buffer = "B60B 1 DUMP" & vbCr
		ReDim SendData(Len(Buffer) - 1)
		For i = 1 To Len(Buffer)

			SendData(i - 1) = Asc(Mid(Buffer, i, 1))

		Next i

		Counter = 0
		TransducerGain = -1
		Try

			stream.write(SendData, 0, UBound(SendData) + 1)

			stream.flush()
		Catch ex As Exception

		End Try
		CaptureBuffer = CaptureBuffer & Convert.ToBase64String(SendData)
		Start = DateAndTime.Timer
		Buffer = ""
		Do

			If dataflag() = True Then

				Try
					BytesRec = stream.Read(Bytes, 0, Bytes.Length)
					Buffer = Buffer & System.Text.Encoding.GetEncoding(28591).GetString(Bytes, 0, BytesRec)
					Start = DateAndTime.Timer
				Catch ex As Exception

				End Try
			End If

			Try
				' The patterns are tested against the whole Buffer in the order 0, 20, 40, 60; the
				' first match wins and the reply is logged.
				If InStrRev(Buffer, "B60B   0") <> 0 Then
					TransducerGain = 0
					CaptureBuffer = CaptureBuffer & Buffer

					Exit Do
				End If

				If InStrRev(Buffer, "B60B  20") <> 0 Then
					TransducerGain = 20
					CaptureBuffer = CaptureBuffer & Buffer

					Exit Do
				End If

				If InStrRev(Buffer, "B60B  40") <> 0 Then
					TransducerGain = 40
					CaptureBuffer = CaptureBuffer & Buffer

					Exit Do
				End If

				If InStrRev(Buffer, "B60B  60") <> 0 Then
					TransducerGain = 60
					CaptureBuffer = CaptureBuffer & Buffer

					Exit Do
				End If


			Catch ex As Exception

			End Try
			My.Application.DoEvents()
			If CancelFind = True Then
				Exit Do
			End If

		Loop While (DateAndTime.Timer - Start <= My.Settings.ResponseTimeout)
	End Sub

	''' <summary>
	''' A positive MySN is stored in SerialNumber and sent as 3, high byte, low byte: 1000 gives
	''' Int(1000/256) = 3 and 1000-768 = 232. Zero or less sends the single byte 1.
	''' </summary>
	Public Sub ActivateSeismograph(ByVal MySN As Integer, ByVal stream As Object)
		Dim Bytes(1024) As Byte
		Dim BytesRec As Integer = 0
		Dim highByte As Integer
		Found = False
		Counter = 0
		Buffer = ""
		If MySN > 0 Then

			SerialNumber = MySN
			ReDim SendData(2)
			SendData(0) = 3
			If MySN > 255 Then
				highByte = Int(MySN / 256)
				SendData(1) = highByte
				SendData(2) = MySN - highByte * 256
			Else
				SendData(1) = 0
				SendData(2) = MySN
			End If

			CaptureBuffer = CaptureBuffer & Convert.ToBase64String(SendData)
		Else
			ReDim SendData(0)
			SendData(0) = 1
			CaptureBuffer = CaptureBuffer & Convert.ToBase64String(SendData)
		End If

		Try
			stream.Write(SendData, 0, UBound(SendData) + 1)
			stream.flush()
			' Start is set once and never reset on data, so the timeout runs from the write. An
			' exception ends the wait with Found still False.
			Start = DateAndTime.Timer
			Do
				If dataflag() = True Then
					BytesRec = stream.Read(Bytes, 0, Bytes.Length)
					Buffer = Buffer & System.Text.Encoding.GetEncoding(28591).GetString(Bytes, 0, BytesRec)

					If InStr(Buffer, "¥Z") > 0 Then
						Found = True
						Exit Do
					End If

					' The first marker counts at once; these two also need two characters after
					' the marker.
					If InStr(Buffer, "£:") > 0 And Len(Buffer) >= InStr(Buffer, "£:") + 3 Then
						Found = True
						Exit Do
					End If
					If InStr(Buffer, "¤J") > 0 And Len(Buffer) >= InStr(Buffer, "¤J") + 3 Then
						Found = True
						Exit Do
					End If
				End If
				My.Application.DoEvents()
				If CancelFind = True Then
					Exit Do
				End If

			Loop While (DateAndTime.Timer - Start <= My.Settings.ResponseTimeout)
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Collects the summary until 200 NULs in a row, an idle timeout or a cancel, then sets Found
	''' and calls ParseSummary. A failed write or read, or a cancel, returns early and leaves Found
	''' unchanged.
	''' </summary>
	Public Sub GetSummary(ByVal stream As Object)

		Dim Bytes(1024) As Byte
		Dim BytesRec As Integer = 0

		Counter = 0
		If NeedMaintenanceMode Then
			ReDim SendData(2)
			SendData(0) = 83
			SendData(1) = 68
			SendData(2) = 13
			' Here the command is logged as text, not Base64.
			CaptureBuffer = CaptureBuffer & "SD" & vbCr
		Else

			ReDim SendData(1)
			SendData(0) = 42
			SendData(1) = 75
			CaptureBuffer = CaptureBuffer & "*K"
		End If

		Try
			stream.Write(SendData, 0, UBound(SendData) + 1)

			stream.flush()
		Catch ex As Exception
			Exit Sub
		End Try

		Buffer = ""

		Start = DateAndTime.Timer
		Do
			If dataflag() = True Then
				If StopProcess Or CancelFind Then Exit Sub
				Start = DateAndTime.Timer
				Try
					BytesRec = stream.Read(Bytes, 0, Bytes.Length)
					Buffer = Buffer & System.Text.Encoding.GetEncoding(28591).GetString(Bytes, 0, BytesRec)
				Catch ex As Exception
					Exit Sub
				End Try
				' The bar steps once per chunk, only when FindInstrument owns the stream, and
				' stops at its maximum.
				If streamform Is FindInstrument Then
					If FindInstrument.ProgressBar1.Value < FindInstrument.ProgressBar1.Maximum Then
						FindInstrument.ProgressBar1.Value += 1
						My.Application.DoEvents()
					End If

				End If

				If InStr(Buffer, StrDup(200, Chr(0))) > 0 Then
					Exit Do
				End If

			End If
			If StopProcess Or CancelFind Then Exit Sub
			My.Application.DoEvents()
		Loop While (DateAndTime.Timer - Start <= My.Settings.ResponseTimeout)

		CaptureBuffer = CaptureBuffer & Buffer
		If NeedMaintenanceMode Then
			' Everything through the last "SD " is dropped: "SD xyz" (6 characters, match at 1)
			' keeps 6-1-2 = 3. Without the echo, GetGo is called and Found is set False.
			If InStrRev(Buffer, "SD") > 0 Then
				Try
					Buffer = Microsoft.VisualBasic.Right(Buffer, Len(Buffer) - InStrRev(Buffer, "SD ") - 2)
					CaptureBuffer = CaptureBuffer & Buffer
				Catch ex As Exception

				End Try


			Else
				GetGo(stream)
				Found = False
				Exit Sub
			End If
		End If



		If StopProcess Or CancelFind Then
			Exit Sub
		Else
			Found = True
			ParseSummary()
		End If
	End Sub

End Module
