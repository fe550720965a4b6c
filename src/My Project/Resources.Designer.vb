Namespace My.Resources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("JPG_to_DOC_Converter.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Icon256() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Icon256"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Logo_Ingenieurbüro_Privetia_Ellelor() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Logo_Ingenieurbüro_Privetia_Ellelor"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
