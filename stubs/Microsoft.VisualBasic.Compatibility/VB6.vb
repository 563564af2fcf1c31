' Stand-in for Microsoft.VisualBasic.Compatibility, which is not to be had: the VB6 members that
' Form1 calls. Format hands on to Strings.Format; twips come from the screen's DPI, 1440 twips an
' inch.
Public Module VB6
    Public Function Format(ByVal Expression As Object, ByVal Style As String) As String
        Return Strings.Format(Expression, Style)
    End Function

    Public Function TwipsPerPixelX() As Double
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Return 1440 / g.DpiX
        End Using
    End Function

    Public Function TwipsPerPixelY() As Double
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Return 1440 / g.DpiY
        End Using
    End Function

    Public Function PixelsToTwipsX(ByVal X As Double) As Double
        Return X * TwipsPerPixelX()
    End Function

    Public Function PixelsToTwipsY(ByVal Y As Double) As Double
        Return Y * TwipsPerPixelY()
    End Function
End Module
