Namespace My.Resources

    '''<summary>Клас ресурсів зі строгою типізацією для пошуку рядків та зображень.</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Freelancehunt.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property icon_check_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_check_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property thumbs_down_light_skin_tone() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("thumbs_down_light_skin_tone"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
