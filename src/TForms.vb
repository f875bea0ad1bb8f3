Public Class TForms

End Class
