Namespace My.Resources
    ''' <summary>The program's images: blank 16x16 placeholders for the toolbar buttons.</summary>
    <HideModuleName()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Add() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add"), Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Edit() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit"), Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Delete() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete"), Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Close() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Close"), Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Save() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save"), Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Cancel() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cancel"), Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Excel() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Excel"), Bitmap)
            End Get
        End Property
    End Module
End Namespace
