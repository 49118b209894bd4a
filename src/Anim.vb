''' <summary>
''' Runs frame-based sprite animation for up to 256 objects, each with its own slot. SetzeObjektBild
''' stores a source rectangle for each picture number. SetzeAnimation gives an object a picture
''' range and a tick count, and resets its counter. Each Animation call counts one tick and moves to
''' the next picture. It then copies that picture's rectangle into the public GetObjekt arrays for
''' drawing.
''' </summary>
Public Class Anim
    Public GetObjektBildX(255), GetObjektBildY(255), GetObjektBreit(255), GetObjektHoehe(255) As Integer
    Dim recBild(255) As Rectangle
    Dim bytBild(255), bytVon(255), bytBis(255) As Byte
    Dim intFrames(255), intZaehler(255) As Integer
    Dim blnWiederholen(255) As Boolean

    Public Sub SetzeObjektBild(BildNr, X, Y, Breit, Hoehe)
        recBild(BildNr) = New Rectangle(X, Y, Breit, Hoehe)
    End Sub

    Public Sub SetzeObjekt(X, Y, BildNr, BildX, BildY, Breit, Hoehe, Nr)
        bytBild(Nr) = BildNr
        GetObjektBildX(Nr) = BildX
        GetObjektBildY(Nr) = BildY
        GetObjektBreit(Nr) = Breit
        GetObjektHoehe(Nr) = Hoehe
    End Sub

    Public Sub SetzeAnimation(VonBild, BisBild, Frames, Wiederholen, Nr)
        bytVon(Nr) = VonBild
        bytBis(Nr) = BisBild
        intFrames(Nr) = Frames
        blnWiederholen(Nr) = Wiederholen
        intZaehler(Nr) = 0
    End Sub

    Public Function Animation(Nr) As Byte
        intZaehler(Nr) += 1
        ' With Von 2, Bis 4 and Frames 3, the picture steps 2→3→4, once every three calls. At 4 it
        ' stays put, or goes back to 2 if Wiederholen is set.
        If intZaehler(Nr) >= intFrames(Nr) Then
            intZaehler(Nr) = 0
            If bytBild(Nr) < bytBis(Nr) Then
                bytBild(Nr) += 1
            ElseIf blnWiederholen(Nr) Then
                bytBild(Nr) = bytVon(Nr)
            End If
            With recBild(bytBild(Nr))
                SetzeObjekt(0, 0, bytBild(Nr), .X, .Y, .Width, .Height, Nr)
            End With
        End If
        Return bytBild(Nr)
    End Function
End Class
