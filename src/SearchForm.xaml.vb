' Opens a child window whose data form edits an item built by an imported factory for a given type
' name, showing only the fields that the matching business service marks as searchable, and
' exposes the edited item as the filter.
Imports System.ComponentModel.Composition
Imports System.Windows
Imports System.Windows.Controls
Imports Contracts

Partial Public Class SearchForm
    Inherits ChildWindow

    <Import()>
    Public _businessClassFactory As IBusinessClassFactory

    <Import()>
    Public _businessServiceClassFactory As IBusinessServiceClassFactory

    Private _bizService As IBusinessService

    Public Sub New()
        InitializeComponent()
        ' MEF fills both Import fields here, so the factories are ready before Show is called.
        System.ComponentModel.Composition.PartInitializer.SatisfyImports(Me)
    End Sub


    Public Sub Show(targetTypeName As String)
        Dim searchList = _businessClassFactory.GetItem(targetTypeName)
        Me.DataContext = searchList
        _bizService = _businessServiceClassFactory.GetItem(targetTypeName)
        MyBase.Show()
    End Sub


    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles OKButton.Click
        Me.DialogResult = True
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles CancelButton.Click
        Me.DialogResult = False
    End Sub

    Private Sub DataForm_AutoGeneratingField(ByVal sender As Object, ByVal e As DataFormAutoGeneratingFieldEventArgs)
        ' Cancelling a generated field hides it, so only properties the service reports as search
        ' properties appear.
        e.Cancel = Not _bizService.IsSearchProperty(e.PropertyName)
    End Sub

    Public ReadOnly Property Filter As IFilter
        Get
            ' Returns whatever item the data form currently holds.
            Return searchDataForm.CurrentItem
        End Get
    End Property
End Class
