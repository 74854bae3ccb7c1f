Imports System.Windows.Forms

Public Class VerForm

End Class
