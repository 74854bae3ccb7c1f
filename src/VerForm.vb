Imports System.Windows.Forms

Partial Public Class VerForm

End Class
