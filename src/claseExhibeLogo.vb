''' <summary>
''' Loads five images into the public fields, reading the file paths from modLogoChico,
''' modLogoGrande, modLogoSolo, modLogoJalsanix and modJalsanixNet; the fields stay Nothing until
''' clase_ExhibeLogo runs. Each load has its own Try block, so a missing or unreadable file sets
''' only that field to Nothing while the rest still load, and callers must check each field before
''' use.
''' </summary>
Public Class claseExhibeLogo

    Public clase_imgLogo As Image
    Public clase_imgLogoG As Image
    Public clase_imgLogoS As Image
    Public clase_imgJalsanix As Image
    Public clase_imgJalsanixNet As Image

    Public Sub clase_ExhibeLogo()

        Try
            clase_imgLogo = Image.FromFile(modLogoChico)
        Catch ex As Exception
            clase_imgLogo = Nothing
        End Try

        Try
            clase_imgLogoG = Image.FromFile(modLogoGrande)
        Catch ex As Exception
            clase_imgLogoG = Nothing
        End Try

        Try
            clase_imgLogoS = Image.FromFile(modLogoSolo)
        Catch ex As Exception
            clase_imgLogoS = Nothing
        End Try

        Try
            clase_imgJalsanix = Image.FromFile(modLogoJalsanix)
        Catch ex As Exception
            clase_imgJalsanix = Nothing
        End Try

        Try
            clase_imgJalsanixNet = Image.FromFile(modJalsanixNet)
        Catch ex As Exception
            clase_imgJalsanixNet = Nothing
        End Try


    End Sub

End Class
