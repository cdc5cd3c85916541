''' <summary>
''' Declares the public class frmPrevious, which defines no members here.
''' </summary>
Public Class frmPrevious

End Class
