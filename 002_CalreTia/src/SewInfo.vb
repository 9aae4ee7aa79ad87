''' <summary>
''' Links a point on the drawing to a recorded sample and describes it: FindArrayIndex picks the
''' sample of DataArray1 nearest to a position in millimetres, stores it as DrawBitmap.SelectedIndex
''' and asks for a redraw, and DecodeInfoFromIndex formats that sample against the one before it.
''' </summary>
Module SewInfo

    Friend Sub FindArrayIndex(ByVal Xmm As Single, ByVal Ymm As Single)
        Dim Found_i As Integer
        Dim distance, MinDistance As Double
        MinDistance = Double.MaxValue
        Dim Prev_x As Single = Single.MinValue

        'cerca il punto pìù vicino
        For i As Integer = 0 To DataArray1.GetNumEntries() - 1
            Dim d2 As DataArray.DataSample = DataArray1.GetElement(i)
            ' Prev_x starts at Single.MinValue, so sample 0 is never chosen, and every selected
            ' index has the predecessor that DecodeInfoFromIndex reads.
            If Prev_x > Single.MinValue Then
                distance = Utils.Dist2D(Xmm, Ymm, d2.x, d2.y)

                If distance < MinDistance Then
                    MinDistance = distance
                    Found_i = i
                End If
            End If
            Prev_x = d2.x
        Next

        'CONTROLLA RISULTATO
        If MinDistance < 1.0 Then
            If Found_i <> DrawBitmap.SelectedIndex Then
                DrawBitmap.SelectedIndex = Found_i
                DrawBitmap.UpdateImage = True
            End If
        End If

    End Sub

    Friend Function DecodeInfoFromIndex() As String
        If DrawBitmap.SelectedIndex < 1 Then Return ""

        Dim d2 As DataArray.DataSample = DataArray1.GetElement(DrawBitmap.SelectedIndex - 1)
        Dim d1 As DataArray.DataSample = DataArray1.GetElement(DrawBitmap.SelectedIndex)
        Dim Angle1, Angle2 As Single
        ' Mod 1 keeps the fraction of z as a part of a turn: z = 2.25 gives 90°.
        Angle1 = 360.0F * (d2.z Mod 1)
        Angle2 = 360.0F * (d1.z Mod 1)

        Dim dist As Double = Math.Sqrt(Math.Pow(d1.x - d2.x, 2) + Math.Pow(d1.y - d2.y, 2))

        Dim Time As Long = d1.t
        Dim DeltaTime As Long = d1.t - d2.t

        Dim t As String = " Angles = "
        t = t & (Angle1.ToString("0", GCI) & "°").PadRight(5)
        t = t & (Angle2.ToString("0", GCI) & "°").PadRight(5)
        t = t & (" Pitch = " & dist.ToString("0", GCI) & " mm").PadRight(15)
        t = t & (" DeltaTime = " & DeltaTime.ToString("0", GCI) & " ms").PadRight(19)
        t = t & (" Time = " & Time.ToString("0", GCI) & " ms").PadRight(16)
        t = t & " Index = " & DrawBitmap.SelectedIndex.ToString("0", GCI)
        Return t
    End Function

End Module
