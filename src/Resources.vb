Namespace My.Resources
    ''' <summary>The project's own resources (Resources.resx).</summary>
    Friend Module Resources
        ''' <summary>
        ''' Resources are looked up in the MineLio.Resources set of this assembly, and this one
        ''' manager serves every property.
        ''' </summary>
        Private ReadOnly resMan As New Global.System.Resources.ResourceManager("MineLio.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property Soporte As System.Drawing.Bitmap
            Get
                ' The bitmap is looked up by name on each read, and a set with no Soporte entry
                ' gives Nothing.
                Return CType(resMan.GetObject("Soporte"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
