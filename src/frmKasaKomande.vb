''' <summary>
''' Declares the frmKasaKomande form with no members in this class body.
''' </summary>
Public Class frmKasaKomande

End Class
