' Stand-in for the outside skin engine Sunisoft.IrisSkin.SkinEngine, which paints every window of
' the program from a skin file. That painting engine is not rebuilt here: this stand-in only keeps
' the skin file the program hands it, so the program's own code runs.
Namespace Global.Sunisoft.IrisSkin
    Public Class SkinEngine
        Inherits System.ComponentModel.Component

        Public Property SkinFile As String = ""
    End Class
End Namespace
