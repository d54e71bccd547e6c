Namespace Infrastructure.[Interface].Services
    Public Interface IEntityTranslator
        Function CanTranslate(ByVal targetType As Type, ByVal sourceType As Type) As Boolean
        Function Translate(ByVal service As IEntityTranslatorService, ByVal targetType As Type, ByVal source As Object) As Object
    End Interface

    ''' <summary>Translates entities between their client and service forms with the registered translators.</summary>
    Public Interface IEntityTranslatorService
        Sub RegisterEntityTranslator(ByVal translator As IEntityTranslator)
        Function Translate(Of TTarget)(ByVal source As Object) As TTarget
    End Interface
End Namespace

Namespace Infrastructure.Library.EntityTranslators
    ''' <summary>Translates one business type to one service type and back.</summary>
    Public MustInherit Class EntityMapperTranslator(Of TBusiness, TService)
        Implements [Interface].Services.IEntityTranslator

        ''' <summary>
        ''' Types are matched by identity, so a subclass of either type is not accepted.
        ''' </summary>
        Public Function CanTranslate(ByVal targetType As Type, ByVal sourceType As Type) As Boolean Implements [Interface].Services.IEntityTranslator.CanTranslate
            Return (targetType Is GetType(TBusiness) AndAlso sourceType Is GetType(TService)) OrElse
                   (targetType Is GetType(TService) AndAlso sourceType Is GetType(TBusiness))
        End Function

        Public Function Translate(ByVal service As [Interface].Services.IEntityTranslatorService, ByVal targetType As Type, ByVal source As Object) As Object Implements [Interface].Services.IEntityTranslator.Translate
            ' Any target other than TBusiness is taken to be TService. Through the service,
            ' CanTranslate keeps other targets from arriving here. When both type parameters are
            ' the same type, every call goes to ServiceToBusiness.
            If targetType Is GetType(TBusiness) Then Return ServiceToBusiness(service, CType(source, TService))
            Return BusinessToService(service, CType(source, TBusiness))
        End Function

        ''' <summary>
        ''' Each override gets the service so it can translate nested entities and arrays through
        ''' the same registry.
        ''' </summary>
        Protected MustOverride Function BusinessToService(ByVal service As [Interface].Services.IEntityTranslatorService, ByVal value As TBusiness) As TService
        Protected MustOverride Function ServiceToBusiness(ByVal service As [Interface].Services.IEntityTranslatorService, ByVal value As TService) As TBusiness
    End Class

    ''' <summary>The translator service that the host registers; arrays are translated element by element.</summary>
    Public Class EntityTranslatorService
        Implements [Interface].Services.IEntityTranslatorService

        ''' <summary>
        ''' Translators are checked in registration order, and the first one that accepts a pair
        ''' wins. Registering a second translator for the same pair therefore changes nothing.
        ''' </summary>
        Private ReadOnly _translators As New List(Of [Interface].Services.IEntityTranslator)

        Public Sub RegisterEntityTranslator(ByVal translator As [Interface].Services.IEntityTranslator) Implements [Interface].Services.IEntityTranslatorService.RegisterEntityTranslator
            _translators.Add(translator)
        End Sub

        Public Function Translate(Of TTarget)(ByVal source As Object) As TTarget Implements [Interface].Services.IEntityTranslatorService.Translate
            ' A source of Nothing comes back as Nothing, which becomes the default value when
            ' TTarget is a value type.
            Return CType(TranslateTo(GetType(TTarget), source), TTarget)
        End Function

        Private Function TranslateTo(ByVal targetType As Type, ByVal source As Object) As Object
            If source Is Nothing Then Return Nothing
            ' Both sides must be arrays. For example, three service entities with a business array
            ' as the target give a new business array of length 3, and an empty array gives an
            ' empty array without asking any translator. An array source with a non-array target
            ' goes to the translators whole.
            If targetType.IsArray AndAlso TypeOf source Is Array Then
                Dim items = CType(source, Array)
                Dim result = Array.CreateInstance(targetType.GetElementType(), items.Length)
                For i = 0 To items.Length - 1
                    ' Each element is translated on its own, so an element of Nothing stays
                    ' Nothing.
                    result.SetValue(TranslateTo(targetType.GetElementType(), items.GetValue(i)), i)
                Next
                Return result
            End If
            ' The runtime type of the source is what gets matched, so a derived object needs a
            ' translator that names that derived type.
            Dim translator = _translators.FirstOrDefault(Function(t) t.CanTranslate(targetType, source.GetType()))
            If translator Is Nothing Then Throw New InvalidOperationException("No translator turns " & source.GetType().FullName & " into " & targetType.FullName & ".")
            ' The service passes itself so the translator can call back into it for nested values.
            Return translator.Translate(Me, targetType, source)
        End Function
    End Class
End Namespace

Namespace Infrastructure.Library.UI
    ''' <summary>Shows a view in a modal window.</summary>
    Public Class DialogSmartPartInfo
        Inherits Microsoft.Practices.CompositeUI.SmartParts.WindowSmartPartInfo

        ''' <summary>
        ''' Shown in the shell's ModalWindows workspace, which is a WindowWorkspace, this info opens
        ''' the view as a modal dialog.
        ''' </summary>
        Public Sub New()
            Modal = True
        End Sub
    End Class
End Namespace
