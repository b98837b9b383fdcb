Partial Public Class NordevoPlayer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scrolls names by rewriting the label text one character per step rather than by moving the
    ''' label.
    ''' </summary>
    Public Sub GirarLabels01()
        ' Exits before any counter moves, so the pacing freezes rather than resets while GirarInfo
        ' is 1.
        If GirarInfo = 1 Then Exit Sub
        Dim Copiartemp As String
        Dim cont, cont2 As Integer
        ' Rows 2 and 3 share one pace and position: both read them as the tick found them.
        Dim Dur2 As Integer = EfeitoLabelArtistaDur2, Pos2 As Integer = EfeitoLabelArtistaPos2
        ' Names of 13 characters or fewer are left unchanged and do not advance the counter.
        If Len(NomeArtista(0)) > EfeitoLabelArtistaChar Then
            If EfeitoLabelArtistaDur > EfeitoLabelArtistaDurOri Then
                EfeitoLabelArtistaDur = 1
                Copiartemp = ""
                ' Sets the cycle length: for a 20-character name, positions run from 1 to 34, and
                ' 35 wraps back to 1.
                If EfeitoLabelArtistaPos > Len(NomeArtista(0)) + EfeitoLabelArtistaChar + 1 Then EfeitoLabelArtistaPos = 1
                ' Once the position is past the name's end, the whole name is shown again, pushed
                ' right by padding.
                If EfeitoLabelArtistaPos > Len(NomeArtista(0)) Then
                    cont2 = 1
                    ' Each pass adds two spaces. For a 20-character name, position 21 gives 12
                    ' passes (24 spaces), while positions 33 and 34 give none. The full name
                    ' therefore stays still at 33, 34 and 1 before cutting starts again.
                    For cont = 1 To (Len(NomeArtista(0)) + EfeitoLabelArtistaChar) - EfeitoLabelArtistaPos
                        Copiartemp = Copiartemp & "  "
                    Next cont
                Else
                    cont2 = EfeitoLabelArtistaPos
                End If
                ' At positions up to the name length, no padding is built, so Mid drops the first
                ' Pos - 1 characters and the text appears to slide left.
                LabelArtista.Text = Copiartemp & Mid(NomeArtista(0), cont2)
                EfeitoLabelArtistaPos += 1
            Else
                EfeitoLabelArtistaDur += 1
            End If
        End If
        ' Uses the same steps as the main label, but with the 19-character limit, a step every
        ' fourth tick, and the shared secondary position.
        If EfeitoLabelArtista2 Then
            If Len(NomeArtista(1)) > EfeitoLabelArtistaChar2 Then
                If EfeitoLabelArtistaDur2 > EfeitoLabelArtistaDurOri2 Then
                    EfeitoLabelArtistaDur2 = 1
                    Copiartemp = ""
                    If EfeitoLabelArtistaPos2 > Len(NomeArtista(1)) + EfeitoLabelArtistaChar2 + 1 Then EfeitoLabelArtistaPos2 = 1
                    If EfeitoLabelArtistaPos2 > Len(NomeArtista(1)) Then
                        cont2 = 1
                        For cont = 1 To (Len(NomeArtista(1)) + EfeitoLabelArtistaChar2) - EfeitoLabelArtistaPos2
                            Copiartemp = Copiartemp & "  "
                        Next cont
                    Else
                        cont2 = EfeitoLabelArtistaPos2
                    End If
                    LabelArtista2.Text = Copiartemp & Mid(NomeArtista(1), cont2)
                    EfeitoLabelArtistaPos2 += 1
                Else
                    EfeitoLabelArtistaDur2 += 1
                End If
            End If
        End If
        If EfeitoLabelArtista3 Then
            If Len(NomeArtista(2)) > EfeitoLabelArtistaChar2 Then
                If Dur2 > EfeitoLabelArtistaDurOri2 Then
                    EfeitoLabelArtistaDur2 = 1
                    Copiartemp = ""
                    If Pos2 > Len(NomeArtista(2)) + EfeitoLabelArtistaChar2 + 1 Then Pos2 = 1
                    If Pos2 > Len(NomeArtista(2)) Then
                        cont2 = 1
                        For cont = 1 To (Len(NomeArtista(2)) + EfeitoLabelArtistaChar2) - Pos2
                            Copiartemp = Copiartemp & "  "
                        Next cont
                    Else
                        cont2 = Pos2
                    End If
                    LabelArtista3.Text = Copiartemp & Mid(NomeArtista(2), cont2)
                    EfeitoLabelArtistaPos2 = Pos2 + 1
                Else
                    EfeitoLabelArtistaDur2 = Dur2 + 1
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scrolls by moving whole labels 3 pixels left per step instead of editing their text.
    ''' </summary>
    Public Sub GirarLabels02()
        If GirarInfo = 1 Then Exit Sub
        ' The second and third pairs share one pace: both read it as the tick found it.
        Dim Dur2 As Integer = EfeitoLabelArtistaDur2
        ' Only labels wider than these pixel limits move; narrower ones keep their Left.
        If (LabelArtista.Width > 103) Or (LabelMusica.Width > 143) Then
            If EfeitoLabelArtistaDur > EfeitoLabelArtistaDurOri Then
                EfeitoLabelArtistaDur = 1
                If LabelArtista.Width > 103 Then
                    LabelArtista.Left -= 3
                    ' A label has fully passed the left edge once Left is at or below minus its
                    ' width. For width 150, it wraps from -150 to 155.
                    If LabelArtista.Left <= -LabelArtista.Width Then LabelArtista.Left = LabelArtista.Width + 5
                End If
                If LabelMusica.Width > 143 Then
                    LabelMusica.Left -= 3
                    If LabelMusica.Left <= -LabelMusica.Width Then LabelMusica.Left = LabelMusica.Width + 5
                End If
            Else
                EfeitoLabelArtistaDur += 1
            End If
        End If
        ' Applies the same pacing to the second pair, using the shared secondary counter.
        If (LabelArtista2.Width > 143) Or (LabelMusica2.Width > 143) Then
            If EfeitoLabelArtistaDur2 > EfeitoLabelArtistaDurOri2 Then
                EfeitoLabelArtistaDur2 = 1
                ' Active labels loop indefinitely, while inactive ones take the settling branch
                ' below.
                If EfeitoLabelArtista2 Then
                    If LabelArtista2.Width > 143 Then
                        LabelArtista2.Left -= 3
                        If LabelArtista2.Left <= -LabelArtista2.Width Then LabelArtista2.Left = LabelArtista2.Width + 5
                    End If
                    If LabelMusica2.Width > 143 Then
                        LabelMusica2.Left -= 3
                        If LabelMusica2.Left <= -LabelMusica2.Width Then LabelMusica2.Left = LabelMusica2.Width + 5
                    End If
                Else
                    ' Settling keeps stepping, wrapping first if needed, until Left equals 3; the
                    ' Left <> 3 test then holds the label in place.
                    If (LabelArtista2.Width > 143) And (LabelArtista2.Left <> 3) Then
                        LabelArtista2.Left -= 3
                        If LabelArtista2.Left <= -LabelArtista2.Width Then LabelArtista2.Left = LabelArtista2.Width + 5
                        ' Because each step is 3 pixels, a descending Left always lands somewhere
                        ' from 1 to 4 and is snapped to 3. From 155 it runs 11, 8, 5, 2, and then
                        ' becomes 3.
                        If LabelArtista2.Left > 0 And LabelArtista2.Left < 5 Then LabelArtista2.Left = 3
                    End If
                    If (LabelMusica2.Width > 143) And (LabelMusica2.Left <> 3) Then
                        LabelMusica2.Left -= 3
                        If LabelMusica2.Left <= -LabelMusica2.Width Then LabelMusica2.Left = LabelMusica2.Width + 5
                        If LabelMusica2.Left > 0 And LabelMusica2.Left < 5 Then LabelMusica2.Left = 3
                    End If
                End If
            Else
                EfeitoLabelArtistaDur2 += 1
            End If
        End If
        ' Mirrors the block above for the third pair and steps on the same ticks.
        If (LabelArtista3.Width > 143) Or (LabelMusica3.Width > 143) Then
            If Dur2 > EfeitoLabelArtistaDurOri2 Then
                EfeitoLabelArtistaDur2 = 1
                If EfeitoLabelArtista3 Then
                    If LabelArtista3.Width > 143 Then
                        LabelArtista3.Left -= 3
                        If LabelArtista3.Left <= -LabelArtista3.Width Then LabelArtista3.Left = LabelArtista3.Width + 5
                    End If
                    If LabelMusica3.Width > 143 Then
                        LabelMusica3.Left -= 3
                        If LabelMusica3.Left <= -LabelMusica3.Width Then LabelMusica3.Left = LabelMusica3.Width + 5
                    End If
                Else
                    If (LabelArtista3.Width > 143) And (LabelArtista3.Left <> 3) Then
                        LabelArtista3.Left -= 3
                        If LabelArtista3.Left <= -LabelArtista3.Width Then LabelArtista3.Left = LabelArtista3.Width + 5
                        If LabelArtista3.Left > 0 And LabelArtista3.Left < 5 Then LabelArtista3.Left = 3
                    End If
                    If (LabelMusica3.Width > 143) And (LabelMusica3.Left <> 3) Then
                        LabelMusica3.Left -= 3
                        If LabelMusica3.Left <= -LabelMusica3.Width Then LabelMusica3.Left = LabelMusica3.Width + 5
                        If LabelMusica3.Left > 0 And LabelMusica3.Left < 5 Then LabelMusica3.Left = 3
                    End If
                End If
            Else
                EfeitoLabelArtistaDur2 = Dur2 + 1
            End If
        End If
    End Sub
End Class
