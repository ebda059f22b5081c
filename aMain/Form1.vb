Option Strict On
Option Explicit On

''' <summary>
''' Empty half of the window; Form1.Designer.vb builds its single button.
''' </summary>
Public Class Form1

End Class
