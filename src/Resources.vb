Namespace My.Resources

    ''' <summary>
    ''' The project's images, served from the PNG files under Resources\ that the build embeds.
    ''' </summary>
    Friend Module Resources

        ''' <summary>
        ''' Builds the manifest resource name from the fixed prefix "SeleccionPersonal.Resources."
        ''' plus nombre and ".png", so nombre must match the embedded file's name exactly; for
        ''' example "play" reads "SeleccionPersonal.Resources.play.png".
        ''' </summary>
        Private Function imagen(nombre As String) As Bitmap
            Return New Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("SeleccionPersonal.Resources." & nombre & ".png"))
        End Function

        ''' <summary>
        ''' Each property calls imagen on every read, so each access decodes the PNG again and hands
        ''' the caller a new Bitmap rather than a cached one.
        ''' </summary>
        Friend ReadOnly Property actualizar1 As Bitmap
            Get
                Return imagen("actualizar1")
            End Get
        End Property

        Friend ReadOnly Property boton_down As Bitmap
            Get
                Return imagen("boton_down")
            End Get
        End Property

        Friend ReadOnly Property cancelar As Bitmap
            Get
                Return imagen("cancelar")
            End Get
        End Property

        Friend ReadOnly Property checkverde As Bitmap
            Get
                Return imagen("checkverde")
            End Get
        End Property

        Friend ReadOnly Property limpiar As Bitmap
            Get
                Return imagen("limpiar")
            End Get
        End Property

        Friend ReadOnly Property mas1 As Bitmap
            Get
                Return imagen("mas1")
            End Get
        End Property

        Friend ReadOnly Property menos1 As Bitmap
            Get
                Return imagen("menos1")
            End Get
        End Property

        ''' <summary>
        ''' Adding an image takes a property of this same form whose string is the PNG's file name
        ''' without its extension.
        ''' </summary>
        Friend ReadOnly Property play As Bitmap
            Get
                Return imagen("play")
            End Get
        End Property

    End Module

End Namespace
