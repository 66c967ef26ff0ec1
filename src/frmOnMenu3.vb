''' <summary>
''' Declares no members of its own; the main window's OnMenu3 shows it as a separate open form.
''' </summary>
Public Class frmOnMenu3

End Class
