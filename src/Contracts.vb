Namespace Global.Contracts
    Public Interface IBusinessClassFactory
        ''' <summary>
        ''' BusinessFactory returns an anonymous object whose Filter property holds the created
        ''' filter.
        ''' </summary>
        Function GetItem(typeName As String) As Object
    End Interface

    Public Interface IBusinessServiceClassFactory
        Function GetItem(typeName As String) As IBusinessService
    End Interface

    Public Interface IBusinessService
        Function IsSearchProperty(propertyName As String) As Boolean
    End Interface

    ''' <summary>
    ''' A marker interface with no members.
    ''' </summary>
    Public Interface IFilter
    End Interface
End Namespace
