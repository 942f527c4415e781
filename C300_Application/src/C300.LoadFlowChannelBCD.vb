' Reads the flow settings for channels 1 to 3 from the connected device and stores them in the
' form's per-channel arrays: sensor type, cell multiplier, cell adder, pipe ID with its unit, and
' external reset settings. Each read puts a "G" query code in CommandText, calls GetParameterNew,
' and then parses the reply from the shared sLastString, so these three steps must stay in that
' order for every parameter. After each of the fifteen reads, the progress count goes to
' BWSendMode. A failed read or an unparsable or out-of-range reply never stops the sequence; that
' field just gets a fixed default.
Imports System.Globalization

Partial Public Class C300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the BWSendMode worker and reports progress after each read, so BWSendMode must be
    ''' set up to report progress or ReportProgress throws. The arrays are filled only at indices 1
    ''' to 3.
    ''' </summary>
    Private Sub LoadFlowChannelBCDSetup()

        Dim bNoError As Byte
        Dim sDummy As String

        ' Counts completed reads; it reaches 15, and ReportProgress receives this raw count rather
        ' than a percentage.
        Dim bProgCount As Byte = 0

        ' Set before any device read and not cleared anywhere in this method.
        DisMeasurementFlag = True

        '*************************************************************************
        '* 65 01    Sensor Type channel 1
        '*************************************************************************
        CommandText = "G6501"
        ' GetParameterNew sends whatever CommandText holds and leaves the reply in sLastString; a
        ' return value of zero means the reply can be parsed.
        bNoError = GetParameterNew()
        bProgCount += 1
        ' Progress is reported whether or not the read succeeded, so the count advances by one per
        ' query.
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            Try
                ' Mid$ is 1-based, so this takes characters 7 to 10 of the reply. For example,
                ' "0002" there gives sensor type 2, while "0005" passes Convert.ToByte but fails
                ' the range check below.
                iSensorType(1) = Convert.ToByte(Mid$(sLastString, 7, 4))
                ' An out-of-range value is thrown into the Catch so that a bad value and a
                ' non-numeric value end with the same default of 0.
                If (iSensorType(1) < 0 Or iSensorType(1) > 2) Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iSensorType(1) = 0
            End Try
        Else
            ' A failed read gets the same default as a bad reply, so a stale value from an earlier
            ' load never stays in the array.
            iSensorType(1) = 0
        End If

        '*************************************************************************
        '* 65 02    Sensor Type channel 2
        '*************************************************************************
        CommandText = "G6502"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            Try
                iSensorType(2) = Convert.ToByte(Mid$(sLastString, 7, 4))
                If (iSensorType(2) < 0 Or iSensorType(2) > 2) Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iSensorType(2) = 0
            End Try
        Else
            iSensorType(2) = 0
        End If

        '*************************************************************************
        '* 65 03    Sensor Type channel 3
        '*************************************************************************
        CommandText = "G6503"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            Try
                iSensorType(3) = Convert.ToByte(Mid$(sLastString, 7, 4))
                If (iSensorType(3) < 0 Or iSensorType(3) > 2) Then
                    Throw New Exception
                End If
            Catch ex As Exception
                iSensorType(3) = 0
            End Try
        Else
            iSensorType(3) = 0
        End If

        '*************************************************************************
        '* 06 01    Cell multiplier channel 1
        '*************************************************************************
        CommandText = "G0601"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            ' The whole reply string is handed to ConvertStringToDouble, so any extraction of the
            ' numeric field happens inside that helper.
            dCellMultiplier(1) = ConvertStringToDouble(sLastString)
        Else
            ' The multiplier defaults to 0 when the read fails.
            dCellMultiplier(1) = 0
        End If

        '*************************************************************************
        '* 06 02    Cell multiplier channel 2
        '*************************************************************************
        CommandText = "G0602"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            dCellMultiplier(2) = ConvertStringToDouble(sLastString)
        Else
            dCellMultiplier(2) = 0
        End If

        '*************************************************************************
        '* 06 03    Cell multiplier channel 3
        '*************************************************************************
        CommandText = "G0603"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            dCellMultiplier(3) = ConvertStringToDouble(sLastString)
        Else
            dCellMultiplier(3) = 0
        End If

        '*************************************************************************
        '* 07 01    Cell adder channel 1
        '*************************************************************************
        CommandText = "G0701"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            ' The adder defaults to 0 when the read fails, the same as the multiplier.
            dCellAdder(1) = ConvertStringToDouble(sLastString)
        Else
            dCellAdder(1) = 0
        End If

        '*************************************************************************
        '* 07 02    Cell adder channel 2
        '*************************************************************************
        CommandText = "G0702"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            dCellAdder(2) = ConvertStringToDouble(sLastString)
        Else
            dCellAdder(2) = 0
        End If

        '*************************************************************************
        '* 07 03    Cell adder channel 3
        '*************************************************************************
        CommandText = "G0703"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            dCellAdder(3) = ConvertStringToDouble(sLastString)
        Else
            dCellAdder(3) = 0
        End If

        '*************************************************************************
        '* 66 01    pipe id / unit channel 1
        '*************************************************************************
        CommandText = "G6601"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            ' The pipe ID field is characters 7 to 16 of the reply, and the unit field follows
            ' right after it from character 17.
            sDummy = Mid$(sLastString, 7, 10)
            Try
                ' The en-US culture makes "." the decimal separator whatever the PC's regional
                ' settings are, so a reply of "12.5" parses as 12.5 on every machine.
                dPipeID(1) = Convert.ToDouble(sDummy, (New CultureInfo("en-US", False)))
                ' The unit field is characters 17 to 27 and must fit in a Byte; text such as "300"
                ' overflows and falls into the Catch.
                dPipeIDUnit(1) = Convert.ToByte(Mid$(sLastString, 17, 11))
            Catch ex As Exception
                ' The ID and unit are reset together, so a bad unit also discards a pipe ID that
                ' parsed correctly; the ID defaults to 1 rather than 0.
                dPipeID(1) = 1
                dPipeIDUnit(1) = 0
            End Try
        Else
            dPipeID(1) = 1
            dPipeIDUnit(1) = 0
        End If

        '*************************************************************************
        '* 66 02    pipe id / unit channel 2
        '*************************************************************************
        CommandText = "G6602"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            sDummy = Mid$(sLastString, 7, 10)
            Try
                dPipeID(2) = Convert.ToDouble(sDummy, (New CultureInfo("en-US", False)))
                dPipeIDUnit(2) = Convert.ToByte(Mid$(sLastString, 17, 11))
            Catch ex As Exception
                dPipeID(2) = 1
                dPipeIDUnit(2) = 0
            End Try
        Else
            dPipeID(2) = 1
            dPipeIDUnit(2) = 0
        End If

        '*************************************************************************
        '* 66 03    pipe id / unit channel 3
        '*************************************************************************
        CommandText = "G6603"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            sDummy = Mid$(sLastString, 7, 10)
            Try
                dPipeID(3) = Convert.ToDouble(sDummy, (New CultureInfo("en-US", False)))
                dPipeIDUnit(3) = Convert.ToByte(Mid$(sLastString, 17, 11))
            Catch ex As Exception
                dPipeID(3) = 1
                dPipeIDUnit(3) = 0
            End Try
        Else
            dPipeID(3) = 1
            dPipeIDUnit(3) = 0
        End If

        '*************************************************************************
        '* 67 01    external reset settings channel 1
        '*************************************************************************
        CommandText = "G6701"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            Try
                ' The reply holds two one-character flags: character 7 is the reset type and
                ' character 8 is the reset state. For example, "10" gives type 1 and state 0.
                bExtResetType(1) = Convert.ToByte(Mid$(sLastString, 7, 1))
                bExtReset(1) = Convert.ToByte(Mid$(sLastString, 8, 1))
                ' Each flag must be 0 or 1; if either check fails, the Catch resets both flags to
                ' 0.
                If (bExtResetType(1) < 0 Or bExtResetType(1) > 1) Then
                    Throw New Exception
                End If
                If (bExtReset(1) < 0 Or bExtReset(1) > 1) Then
                    Throw New Exception
                End If
            Catch ex As Exception
                bExtResetType(1) = 0
                bExtReset(1) = 0
            End Try
        Else
            bExtResetType(1) = 0
            bExtReset(1) = 0
        End If

        '*************************************************************************
        '* 67 02    external reset settings channel 2
        '*************************************************************************
        CommandText = "G6702"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            Try
                bExtResetType(2) = Convert.ToByte(Mid$(sLastString, 7, 1))
                bExtReset(2) = Convert.ToByte(Mid$(sLastString, 8, 1))
                If (bExtResetType(2) < 0 Or bExtResetType(2) > 1) Then
                    Throw New Exception
                End If
                If (bExtReset(2) < 0 Or bExtReset(2) > 1) Then
                    Throw New Exception
                End If
            Catch ex As Exception
                bExtResetType(2) = 0
                bExtReset(2) = 0
            End Try
        Else
            bExtResetType(2) = 0
            bExtReset(2) = 0
        End If

        '*************************************************************************
        '* 67 03    external reset settings channel 3
        '*************************************************************************
        CommandText = "G6703"
        bNoError = GetParameterNew()
        bProgCount += 1
        BWSendMode.ReportProgress(bProgCount)
        If (bNoError = 0) Then
            Try
                bExtResetType(3) = Convert.ToByte(Mid$(sLastString, 7, 1))
                bExtReset(3) = Convert.ToByte(Mid$(sLastString, 8, 1))
                If (bExtResetType(2) < 0 Or bExtResetType(3) > 1) Then
                    Throw New Exception
                End If
                If (bExtReset(3) < 0 Or bExtReset(3) > 1) Then
                    Throw New Exception
                End If
            Catch ex As Exception
                ' Both flags for channel 3 fall back to 0 together, the same as for channels 1 and
                ' 2.
                bExtResetType(3) = 0
                bExtReset(3) = 0
            End Try
        Else
            bExtResetType(3) = 0
            ' This is the fifteenth and last read, so the final progress report above always sends
            ' 15.
            bExtReset(3) = 0
        End If
    End Sub

End Class
