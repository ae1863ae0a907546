Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>Resources of braneTec (Resources.resx)</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("braneTec.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>Blank placeholder image</summary>
        Friend ReadOnly Property okCheck() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("okCheck", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>Blank placeholder image</summary>
        Friend ReadOnly Property nonOk() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nonOk", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>Blank placeholder image</summary>
        Friend ReadOnly Property Ok() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ok", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>Blank placeholder image</summary>
        Friend ReadOnly Property 손() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("손", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>Blank placeholder image</summary>
        Friend ReadOnly Property 검사완료1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("검사완료1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
