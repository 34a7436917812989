Imports System.Windows.Controls
Imports Microsoft.VisualStudio.TestTools.UnitTesting
Imports TestApplication

<TestClass>
Public Class SearchFormTests
    ''' <summary>
    ''' Assigning to the function name sets the return value, so the shown form is returned.
    ''' </summary>
    Private Function ShowCustomer() As SearchForm
        ShowCustomer = New SearchForm()
        ShowCustomer.Show("Customer")
    End Function

    <TestMethod>
    Public Sub ShowOffersOnlySearchableFields()
        Dim dataForm As DataForm = ShowCustomer().FindName("searchDataForm")
        ' Id is missing because IsSearchProperty rejects it; the expected order is the declaration
        ' order from GetProperties.
        CollectionAssert.AreEqual({"Name", "City"}, dataForm.Fields())
    End Sub

    <TestMethod>
    <DataRow("OKButton", True)>
    <DataRow("CancelButton", False)>
    Public Sub ButtonSetsDialogResult(button As String, result As Boolean)
        Dim form = ShowCustomer()
        CType(form.FindName(button), Button).OnClick()
        Assert.AreEqual(result, form.DialogResult)
    End Sub

    <TestMethod>
    Public Sub FilterIsTheSearchListsFilter()
        Dim form = ShowCustomer()
        ' AreSame checks reference identity, so form.Filter must be the very object held in
        ' DataContext.Filter, which is read late-bound.
        Assert.AreSame(form.DataContext.Filter, form.Filter)
    End Sub
End Class
