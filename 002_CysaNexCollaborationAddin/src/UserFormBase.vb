Option Explicit On

''' <summary>
''' The form that UserForm is built on: a plain Windows form whose Dispose and FormClosing UserForm
''' uses.
''' </summary>
Public Class UserFormBase
    Inherits System.Windows.Forms.Form

End Class
