' Finds, for each of five channels, the largest absolute value in the displayed sample window and
' where it lies, then gets a frequency at that peak for the first four channels. Some process
' types repeat the same scan on the analysis data. All results go into shared module arrays.
Partial Module publicEvents
#Region "Public Events process Change"
    Public Sub GetRangeData()
        Dim i As Integer

        For n = 0 To 4
            MaxAmpRange(n) = 0
            If Samples > 50 And IsSimulation = False Then
                PeakPointerRange(n) = 0
                ' Scans right to left; with >= a tie moves the peak to the leftmost index, and
                ' indices below 512 are skipped.
                For i = DisplayedWindowRight To DisplayedWindowLeft Step -1
                    If i >= 512 And Math.Abs(Wave(n, i)) >= MaxAmpRange(n) Then
                        MaxAmpRange(n) = Math.Abs(Wave(n, i))
                        PeakPointerRange(n) = i
                    End If
                Next
                ' Channel 4 gets no frequency; MaxHz is reused when the window peak equals the
                ' whole-record peak.
                If MaxAmpRange(n) <> MaxAmp(n) And n < 4 Then
                    MaxHzRange(n) = GetLocatorFrequency(n, PeakPointerRange(n))
                ElseIf n < 4 And MaxAmpRange(n) > 0 Then
                    MaxHzRange(n) = MaxHz(n)
                End If
            Else
                ' MaxAmpRange(4) stays 0 on this path.
                MaxAmpRange(0) = MaxAmp(0)
                MaxAmpRange(1) = MaxAmp(1)
                MaxAmpRange(2) = MaxAmp(2)
                MaxAmpRange(3) = MaxAmp(3)
            End If
            msg = "analysis"
            Select Case Process_Type
                Case 3, 4, 31, 41, 51, 10, 60, 103, 104, 131, 141, 151, 110, 203
                    XmaxRange(n) = 0
                    XPeakPointerRange(n) = 0
                    For i = DisplayedWindowRight To DisplayedWindowLeft Step -1
                        Try
                            If i >= 512 And Math.Abs(Analysis(n, i)) >= XmaxRange(n) Then
                                XmaxRange(n) = Math.Abs(Analysis(n, i))
                                XPeakPointerRange(n) = i
                            End If
                        Catch ex As Exception
                            Exit For
                        End Try
                    Next
                    If n < 4 Then XmaxHzRange(n) = 0
                    If n < 4 And XmaxRange(n) > 0 Then
                        XmaxHzRange(n) = GetLocatorFrequency(n, XPeakPointerRange(n))
                    End If
            End Select
            msg = ""
        Next
    End Sub

#End Region

End Module
