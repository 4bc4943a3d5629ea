Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  Reads the images in Resources.resx.
    '''</summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Gibraltar.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  The image shown for a part that has no icon of its own.
        '''</summary>
        Friend ReadOnly Property exe() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exe"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
