''' <summary>
''' The logos that claseExhibeLogo loads, in the forms the screens take: small and large picture
''' and the window icon. Each throws when its logo file was not found, so the caller keeps its own.
''' </summary>
Public Class claseLogoJalsanix
    Inherits claseExhibeLogo

    Public ReadOnly Property clase_picLogo1c As Image
        Get
            Return New Bitmap(clase_imgLogo)
        End Get
    End Property

    Public ReadOnly Property clase_picLogo2m As Image
        Get
            Return New Bitmap(clase_imgLogoG)
        End Get
    End Property

    Public ReadOnly Property clase_icon As Icon
        Get
            Return Icon.FromHandle(New Bitmap(clase_imgLogo).GetHicon())
        End Get
    End Property
End Class
