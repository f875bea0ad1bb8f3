Public Class TBlocks

End Class
