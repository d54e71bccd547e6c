' Stands in for ObjectBuilder, the Composite UI Application Block's dependency injection: a small
' replacement written from what this program calls, not the library itself.
Imports System.Reflection
Imports Microsoft.Practices.CompositeUI

Namespace Microsoft.Practices.ObjectBuilder

    ''' <summary>The builder sets this property to a newly built object of its type in the same work item.</summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class CreateNewAttribute
        Inherits Attribute
    End Class

    ''' <summary>The constructor that the builder calls.</summary>
    <AttributeUsage(AttributeTargets.Constructor)>
    Public Class InjectionConstructorAttribute
        Inherits Attribute
    End Class

    Friend Module Builder
        ''' <summary>
        ''' Calls the injection constructor (else the first public one) with its dependencies, fills
        ''' ServiceDependency and CreateNew properties, then joins the object to the event broker.
        ''' </summary>
        Public Function Build(ByVal itemType As Type, ByVal workItem As WorkItem) As Object
            Dim constructors = itemType.GetConstructors()
            Dim constructor = If(constructors.FirstOrDefault(Function(c) c.IsDefined(GetType(InjectionConstructorAttribute), False)), constructors(0))
            Dim item = constructor.Invoke(constructor.GetParameters().Select(Function(p) Resolve(p.ParameterType, workItem)).ToArray())
            For Each prop In itemType.GetProperties()
                If prop.IsDefined(GetType(ServiceDependencyAttribute), True) Then
                    prop.SetValue(item, Resolve(prop.PropertyType, workItem), Nothing)
                ElseIf prop.IsDefined(GetType(CreateNewAttribute), True) Then
                    prop.SetValue(item, workItem.Items.AddNew(prop.PropertyType), Nothing)
                End If
            Next
            workItem.Broker.Register(item)
            Return item
        End Function

        Private Function Resolve(ByVal dependencyType As Type, ByVal workItem As WorkItem) As Object
            If dependencyType Is GetType(WorkItem) Then Return workItem
            Return workItem.Services.Get(dependencyType, True)
        End Function
    End Module
End Namespace
