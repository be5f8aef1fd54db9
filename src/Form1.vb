''' <summary>
''' Form class with no fields, event handlers or other members declared.
''' </summary>
Public Class Form1
End Class
