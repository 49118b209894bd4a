''' <summary>
''' Draws white text in the default system font onto the Graphics passed to the constructor.
''' </summary>
Public Class GDIFont
    Dim grfBack As Graphics

    Sub New(G As Graphics)
        grfBack = G
    End Sub

    Public Sub TextAusgabe(X, Y, Text, Transparent)
        grfBack.DrawString(Text, SystemFonts.DefaultFont, Brushes.White, X, Y)
    End Sub
End Class
