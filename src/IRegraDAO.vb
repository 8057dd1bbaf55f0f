''' <summary>
''' Declares adding, altering and integer-keyed deleting of Regra values, plus fetching all of them
''' as a DataTable.
''' </summary>
Public Interface IRegraDAO
    Sub addRegra(ByVal regra As Regra)
    Sub deleteRegra(ByVal CodigoNfe As Integer)
    Sub alterRegra(ByVal regra As Regra)
    Function getAllRegras() As DataTable
End Interface
