' Stand-in for the Silverlight host, which can't be had here: only the members that SearchForm uses, no rendering.
Imports System.ComponentModel
Imports System.ComponentModel.Composition.Hosting
Imports <xmlns:x="http://schemas.microsoft.com/winfx/2006/xaml">

Namespace System.Windows
    Public Class RoutedEventArgs
        Inherits EventArgs
    End Class

    Public Class FrameworkElement
        Friend Names As New Hashtable
        Friend Bindings As New List(Of Action)
        Public Property DataContext As Object

        Public Function FindName(name As String) As Object
            Return Names(name)
        End Function
    End Class

    Public Class Application
        Public Shared Sub LoadComponent(component As FrameworkElement, resourceLocator As Uri)
            Dim path = resourceLocator.OriginalString.Split("component/")(1)
            For Each node In XElement.Load(component.GetType().Assembly.GetManifestResourceStream(path)).Descendants()
                ' Elements without x:Name are skipped, unlike Silverlight, which creates every
                ' element in the XAML.
                If node.@x:Name Is Nothing Then Continue For
                Dim element = Activator.CreateInstance(Type.GetType("System.Windows.Controls." & node.Name.LocalName))
                component.Names(node.@x:Name) = element
                For Each attribute In node.Attributes()
                    Dim name = attribute.Name.LocalName, value = attribute.Value
                    Dim handler = element.GetType().GetEvent(name)
                    If handler IsNot Nothing Then handler.AddEventHandler(element, [Delegate].CreateDelegate(handler.EventHandlerType, component, value))
                    If value.StartsWith("{Binding ") Then component.Bindings.Add(Sub() CallByName(element, name, CallType.Set, CallByName(component.DataContext, value.Substring(9).TrimEnd("}"c), CallType.Get)))
                Next
            Next
        End Sub
    End Class
End Namespace

Namespace System.Windows.Controls
    Public Class Grid
    End Class

    Public Class Button
        Public Event Click(sender As Object, e As RoutedEventArgs)

        ''' <summary>
        ''' OnClick is public here; in Silverlight it is protected.
        ''' </summary>
        Public Sub OnClick()
            RaiseEvent Click(Me, New RoutedEventArgs)
        End Sub
    End Class

    Public Class ChildWindow
        Inherits FrameworkElement
        Public Property DialogResult As Boolean?

        ''' <summary>
        ''' Only runs the recorded binding actions, each reading DataContext once, and displays
        ''' nothing, unlike Silverlight, which opens the window.
        ''' </summary>
        Public Sub Show()
            Bindings.ForEach(Sub(binding) binding())
        End Sub
    End Class

    Public Class DataFormAutoGeneratingFieldEventArgs
        Inherits CancelEventArgs
        Public Property PropertyName As String
    End Class

    Public Class DataForm
        Public Property CurrentItem As Object
        Public Event AutoGeneratingField As EventHandler(Of DataFormAutoGeneratingFieldEventArgs)

        Public Function Fields() As List(Of String)
            Dim result As New List(Of String)
            For Each field In CurrentItem.GetType().GetProperties()
                Dim e As New DataFormAutoGeneratingFieldEventArgs With {.PropertyName = field.Name}
                RaiseEvent AutoGeneratingField(Me, e)
                If Not e.Cancel Then result.Add(field.Name)
            Next
            Return result
        End Function
    End Class
End Namespace

Namespace System.ComponentModel.Composition
    Public Class PartInitializer
        Public Shared Sub SatisfyImports(part As Object)
            Dim container As New CompositionContainer(New DirectoryCatalog(AppContext.BaseDirectory))
            container.SatisfyImportsOnce(part)
        End Sub
    End Class
End Namespace
