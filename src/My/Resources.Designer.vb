Namespace My.Resources

    ''' <summary>
    ''' The project's resources. The hint-button art is missing, so InfoR is a blank placeholder.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Friend ReadOnly Property InfoR() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property
    End Module
End Namespace
