''' <summary>
''' Declares the ZoomPicture class, which has no members in this body.
''' </summary>
Public Class ZoomPicture

End Class
