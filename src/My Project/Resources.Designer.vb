Namespace My.Resources
    ''' <summary>The program's images: blank 16x16 placeholders for the toolbar buttons.</summary>
    Friend Class Resources
        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property Add() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add"), Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Edit() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit"), Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Delete() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete"), Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Close() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Close"), Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Save() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save"), Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Cancel() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cancel"), Bitmap)
            End Get
        End Property
        Friend Shared ReadOnly Property Excel() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Excel"), Bitmap)
            End Get
        End Property
    End Class
End Namespace

Namespace GarviLin.Catalogue.My.Resources
    ''' <summary>The same images under the name the VB forms of GarviLin.Catalogue resolve, beside the C# project's own.</summary>
    Friend Class Resources
        Inherits Global.My.Resources.Resources
    End Class
End Namespace
