Public Class Form_DevTemp
End Class
