''' <summary>
''' Shows the progress of the wizard's zip backup in pb1.
''' </summary>
Public Class BackingUp
End Class
