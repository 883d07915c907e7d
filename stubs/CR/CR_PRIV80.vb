' Stand-in for CR_PRIV80, the maker's privilege types of this module.
Namespace CR_PRIV80

    Public Class crPrivilegiosCadGer
    End Class

End Namespace
