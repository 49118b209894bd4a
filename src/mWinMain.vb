' Runs a demo on a full-screen GDI surface shared through one module field: MAIN shows the forms,
' then MYMAIN loads two bitmaps, defines a two-frame sprite animation and starts MIDI and WAV
' playback. Each loop pass draws the background, text and animated sprite at the mouse, waits, and
' re-triggers the MIDI, until the mouse button value is 2. MYMAIN stops sound and frees the
' bitmaps before MAIN closes and unloads the forms, which is skipped if the surface already
' reports closed.
Imports System
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Security.Permissions

Module mWinMain
    Dim MYFULLSCREEN As New cFullScreenGDI_.FullScreenGDI

    <STAThread()> _
    Public Sub MAIN()
        MYFULLSCREEN.ShowForms()
        MYMAIN()
        If Not MYFULLSCREEN.GetIsClose Then
            MYFULLSCREEN.CloseForms()
            MYFULLSCREEN.UnloadForms()
        End If
        End
    End Sub

    Private Sub MYMAIN()
        Dim blnClose As Boolean

        MYFULLSCREEN.LoadBitMap("bmp\foto.bmp", 0, False)   'Bild laden
        MYFULLSCREEN.LoadBitMap("bmp\sprite.bmp", 1, True)   'ColorKey in RGB (0,0,0) abschalten
        MYFULLSCREEN.MYANIM.SetzeObjektBild(0, 0, 0, 32, 32)
        MYFULLSCREEN.MYANIM.SetzeObjektBild(1, 32, 0, 32, 32)
        MYFULLSCREEN.MYANIM.SetzeObjekt(144, 84, 0, 0, 0, 32, 32, 0)
        MYFULLSCREEN.MYANIM.SetzeAnimation(0, 1, 5, True, 0)
        MYFULLSCREEN.MYMEDIA.LeseMID("mid\musik.mid")
        MYFULLSCREEN.MYMEDIA.SpieleMID()
        MYFULLSCREEN.MYMEDIA.SpieleWAV("wav\sound.wav", True)
        Do
            If MYFULLSCREEN.GetMausB = 2 Then
                blnClose = True
            End If
            MYFULLSCREEN.GetBackBufferG.DrawImage(MYFULLSCREEN.GetBitMap(0), 0, 0)
            MYFULLSCREEN.MYFONT.TextAusgabe(0, 5, "press mouse to exit", True)
            MYFULLSCREEN.MYANIM.Animation(0)
            ' Subtracting 16 centres the 32x32 frame on the pointer, so a mouse at (100,50) draws
            ' at (84,34).
            MYFULLSCREEN.CopyBitMapBackBuffer(MYFULLSCREEN.GetMausX - 16, MYFULLSCREEN.GetMausY - 16, _
                  MYFULLSCREEN.MYANIM.GetObjektBildX(0), MYFULLSCREEN.MYANIM.GetObjektBildY(0), _
                  MYFULLSCREEN.MYANIM.GetObjektBreit(0), MYFULLSCREEN.MYANIM.GetObjektHoehe(0), 1)
            MYFULLSCREEN.WaitVBL(MYFULLSCREEN.The18Frames)
            MYFULLSCREEN.MYMEDIA.WiederholeMID()
        Loop Until blnClose
        MYFULLSCREEN.MYMEDIA.StopWAV()
        MYFULLSCREEN.MYMEDIA.StoppeMID()
        MYFULLSCREEN.MYMEDIA.LoescheMID()
        MYFULLSCREEN.FreeBitMap(0)
        MYFULLSCREEN.FreeBitMap(1)
    End Sub
End Module
