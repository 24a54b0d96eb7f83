''' <summary>
''' Declares AboutTEMPer, which the Button4 click handler opens by calling AboutTEMPer.Show().
''' </summary>
Public Class AboutTEMPer

End Class
