Module Module1

    ''' <summary>
    ''' Keep x then y as two 32-bit fields, in this order, to match the POINT that GetCursorPos
    ''' fills by reference.
    ''' </summary>
    Public Structure PointAPI
        Public x As Integer
        Public y As Integer
    End Structure

    ' Type pour accueillir les couleurs
    Public Structure crcolor
        ''' <summary>
        ''' Field order must match the COLORREF that GetPixel returns: red in the low byte, then
        ''' green, then blue, read in memory order.
        ''' </summary>
        Dim r As Byte
        Dim g As Byte
        Dim b As Byte
        ''' <summary>
        ''' High byte, zero for a valid color; it reads 255 when GetPixel fails and returns
        ''' CLR_INVALID.
        ''' </summary>
        Dim x As Byte
    End Structure

    Public Function jevoussaluemarie() As String
        Dim aray() As String = {"Une prière pour henri", _
          "Je vous salue, Marie pleine de grâces", _
          "le Seigneur est avec vous.", _
          "Vous êtes bénie entre toutes les femmes et Jésus,", _
          "le fruit de vos entrailles, est béni.", _
          "Sainte Marie, Mère de Dieu,", _
          "priez pour nous pauvres pécheurs,", _
          "maintenant et à l'heure de notre mort.", _
          "Amen."}
        Return "pour henri"
    End Function


    'fonction qui permet de copier une image à partir d'un DC
    Public Declare Function StretchBlt Lib "gdi32" Alias "StretchBlt" (ByVal hDC As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As Integer, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal nSrcWidth As Integer, ByVal nSrcHeight As Integer, ByVal dwRop As Integer) As Integer

    ' constante qui permet de déclencher la copie
    Public Const SRCCOPY As Integer = &HCC0020

    ' fonction qui permet de récupérer la couleur d'un pixel
    Public Declare Function GetPixel Lib "gdi32" (ByVal hDC As Integer, ByVal x As Integer, ByVal y As Integer) As crcolor

    ' fonction qui sert à avoir la position du curseur
    Public Declare Function GetCursorPos Lib "user32" Alias "GetCursorPos" (ByRef lpPoint As PointAPI) As Integer

    ' fonction qui permet de récupérer le handle du bureau
    Public Declare Function GetDesktopWindow Lib "user32" () As Integer

    ' fonction qui permet de récupérer un Device Context (DC)
    Public Declare Function GetDC Lib "user32" (ByVal hWnd As Integer) As Integer

    ' fonction qui permet de libèrer un DC
    Public Declare Function ReleaseDC Lib "user32" (ByVal hWnd As Integer, ByVal hDC As Integer) As Integer

End Module
