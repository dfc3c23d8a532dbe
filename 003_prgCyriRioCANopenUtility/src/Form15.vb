''' <summary>
''' The test window that Form1's hidden "Display Test Window" button opens; it holds no tests.
''' </summary>
Friend Class Form15
    Inherits System.Windows.Forms.Form
End Class
