Namespace cFullScreenGDI_
    Public Class FullScreenGDI
        ''' <summary>
        ''' Integer division gives 55, the length of one frame at 18 frames per second in
        ''' milliseconds.
        ''' </summary>
        Public The18Frames As Integer = 1000 \ 18
        Public GetBitMap(255) As Bitmap
        Dim bmpBack As New Bitmap(320, 200)
        ''' <summary>
        ''' All drawing goes to a fixed 320 by 200 bitmap, and the font draws through this Graphics
        ''' as well; WaitVBL stretches the bitmap onto the form.
        ''' </summary>
        Public GetBackBufferG As Graphics = Graphics.FromImage(bmpBack)
        Public MYANIM As New Anim, MYMEDIA As New Media, MYFONT As New GDIFont(GetBackBufferG)
        Dim frmMain As New Form

        Public Sub ShowForms()
            frmMain.FormBorderStyle = FormBorderStyle.None
            frmMain.StartPosition = FormStartPosition.Manual
            ' A borderless form covering the primary screen serves as the full-screen window.
            frmMain.Bounds = Screen.PrimaryScreen.Bounds
            frmMain.Show()
        End Sub

        Public Sub CloseForms()
            frmMain.Close()
        End Sub

        Public Sub UnloadForms()
            frmMain.Dispose()
        End Sub

        Public Function GetIsClose() As Boolean
            Return frmMain.IsDisposed
        End Function

        Public Sub LoadBitMap(File, Nr, ColorKey)
            GetBitMap(Nr) = New Bitmap(Image.FromStream(IO.File.OpenRead(File)))
            ' Black pixels become transparent, so later draws skip them.
            If ColorKey Then GetBitMap(Nr).MakeTransparent(Color.Black)
        End Sub

        Public Sub FreeBitMap(Nr)
            GetBitMap(Nr).Dispose()
        End Sub

        Public Sub CopyBitMapBackBuffer(X, Y, BildX, BildY, Breit, Hoehe, Nr)
            GetBackBufferG.DrawImage(GetBitMap(Nr), New Rectangle(X, Y, Breit, Hoehe), BildX, BildY, Breit, Hoehe, GraphicsUnit.Pixel)
        End Sub

        Public Function GetMausX() As Integer
            ' Scales the screen position to back-buffer pixels: on a 1920-wide form, X 960 gives
            ' 960*320\1920 = 160.
            Return Control.MousePosition.X * bmpBack.Width \ frmMain.Width
        End Function

        Public Function GetMausY() As Integer
            Return Control.MousePosition.Y * bmpBack.Height \ frmMain.Height
        End Function

        Public Function GetMausB() As Integer
            ' MouseButtons flags start at bit 20, so left gives 1, right 2 and middle 4.
            Return Control.MouseButtons >> 20
        End Function

        Public Sub WaitVBL(Zeit)
            Threading.Thread.Sleep(Zeit)
            ' Pumps window messages so the form stays responsive, then ends the program once the
            ' form is gone.
            Application.DoEvents()
            If frmMain.IsDisposed Then End
            frmMain.CreateGraphics.DrawImage(bmpBack, frmMain.ClientRectangle)
        End Sub
    End Class
End Namespace
