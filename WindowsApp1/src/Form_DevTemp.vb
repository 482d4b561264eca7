''' <summary>
''' The thermostat view: Form1 shows its Panel1 on the 温控器 tab.
''' </summary>
Public Class Form_DevTemp
    Inherits Form

    Friend ReadOnly Panel1 As New Panel
End Class
