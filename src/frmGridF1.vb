''' <summary>
''' Lookup list of TRAZI1: frmGridF2 under the name TRAZI1 shows.
''' </summary>
Public Class frmGridF1
    Inherits frmGridF2
End Class
