''' <summary>
''' Behaviour lives in the designer part; Shielding1 feeds both bound text boxes.
''' </summary>
Public Class Form1

End Class
