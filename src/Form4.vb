''' <summary>
''' Sub image window. Form2 and Form1 set its image, size, position, transparency and z-order.
''' </summary>
Public Class Form4

End Class
