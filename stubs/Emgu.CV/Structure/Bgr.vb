' Stand-in for Emgu.CV.Structure.Bgr, which NuGet does not serve here. It holds only what this
' project's callers use: the type itself, as the colour type argument of Image and ToImage.

Namespace Emgu.CV.Structure

    Public Structure Bgr
        ' A structure needs one instance member; nothing reads it.
        Private _unused As Byte
    End Structure

End Namespace
