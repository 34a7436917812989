Imports System.ComponentModel.Composition
Imports System.Windows.Controls
Imports Contracts
Imports TestApplication

Module Program
    Sub Main(args As String())
        ' args(0) is a type name such as "Customer", which BusinessFactory.GetItem turns into the
        ' type name "example.CustomerFilter".
        Dim form As New SearchForm()
        form.Show(args(0))
        ' FindName returns Object, so this assignment relies on an implicit narrowing conversion
        ' to DataForm.
        Dim dataForm As DataForm = form.FindName("searchDataForm")
        Console.WriteLine(String.Join(", ", dataForm.Fields()))
        ' args(1) must name a Button, for example "OKButton"; OnClick raises its Click event.
        CType(form.FindName(args(1)), Button).OnClick()
        Console.WriteLine(form.DialogResult)
        Console.WriteLine(form.Filter)
    End Sub
End Module

''' <summary>
''' The two Export attributes let MEF supply this one class for both factory contracts.
''' </summary>
<Export(GetType(IBusinessClassFactory)), Export(GetType(IBusinessServiceClassFactory))>
Public Class BusinessFactory
    Implements IBusinessClassFactory, IBusinessServiceClassFactory, IBusinessService

    Public Function GetItem(typeName As String) As Object Implements IBusinessClassFactory.GetItem
        ' An unknown name makes Type.GetType return Nothing, and CreateInstance then throws.
        Return New With {.Filter = Activator.CreateInstance(Type.GetType("example." & typeName & "Filter"))}
    End Function

    ''' <summary>
    ''' typeName is ignored; the factory itself is returned as the service.
    ''' </summary>
    Public Function GetService(typeName As String) As IBusinessService Implements IBusinessServiceClassFactory.GetItem
        Return Me
    End Function

    Public Function IsSearchProperty(propertyName As String) As Boolean Implements IBusinessService.IsSearchProperty
        ' Every property except "Id" is searchable, so CustomerFilter offers Name and City.
        Return propertyName <> "Id"
    End Function
End Class

Public Class CustomerFilter
    Implements IFilter
    Public Property Id As Integer
    Public Property Name As String
    Public Property City As String
End Class
