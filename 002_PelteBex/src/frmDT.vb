''' <summary>
''' Declares the public class frmDT, whose body here defines no members or behavior.
''' </summary>
Public Class frmDT

End Class
