Namespace My.Resources

    ' The program's images, embedded from src/Resources as ZalviVo.<name>.png.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private Function Image(ByVal name As String) As Global.System.Drawing.Bitmap
            Return New Global.System.Drawing.Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("ZalviVo." & name & ".png"))
        End Function

        Friend ReadOnly Property CCRQInvoice() As Global.System.Drawing.Bitmap
            Get
                Return Image("CCRQInvoice")
            End Get
        End Property

        Friend ReadOnly Property save_icon() As Global.System.Drawing.Bitmap
            Get
                Return Image("save_icon")
            End Get
        End Property

        Friend ReadOnly Property change_password() As Global.System.Drawing.Bitmap
            Get
                Return Image("change_password")
            End Get
        End Property
    End Module
End Namespace
