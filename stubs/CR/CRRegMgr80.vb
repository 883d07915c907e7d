' Stand-in for CRRegMgr80, the maker's registry manager: reads and writes values in the system
' registry (under Mono, its file-based registry).
Namespace CRRegMgr80

    Public Enum crEnumTipoHKEY
        crConstHKEYCURRENTUSER = 1
        crConstHKEYLOCALMACHINE = 2
    End Enum

    Public Class CRGerenciadorRegistro
        Public Property CR_HKEY As crEnumTipoHKEY
        Public Property CR_PermanentKey As String = ""
        Public Property CR_SubKey As String = ""

        Private Function Chave() As Microsoft.Win32.RegistryKey
            Dim lRaiz As Microsoft.Win32.RegistryKey = If(CR_HKEY = crEnumTipoHKEY.crConstHKEYLOCALMACHINE,
                Microsoft.Win32.Registry.LocalMachine, Microsoft.Win32.Registry.CurrentUser)
            Return lRaiz.CreateSubKey(CR_PermanentKey & "\" & CR_SubKey)
        End Function

        ''' <summary>Writes pValor as pNome in the section pSecao; 0 on success.</summary>
        Public Function CR_GravaValor(ByVal pSecao As String, ByVal pNome As String, ByVal pValor As String) As Short
            Using lKey As Microsoft.Win32.RegistryKey = Chave().CreateSubKey(pSecao)
                lKey.SetValue(pNome, pValor)
            End Using
            Return 0
        End Function
    End Class

End Namespace
