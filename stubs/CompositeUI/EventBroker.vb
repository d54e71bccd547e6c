' Stands in for the Composite UI Application Block's event broker: a small replacement written from
' what this program calls, not the library itself.
Imports System.Reflection
Imports System.Threading

Namespace Microsoft.Practices.CompositeUI.EventBroker

    Public Enum PublicationScope
        [Global]
    End Enum

    ''' <summary>
    ''' This stub has no Publisher option. In the library, ThreadOption also offers Publisher, which
    ''' runs the handler on the thread that raised the event.
    ''' </summary>
    Public Enum ThreadOption
        ''' <summary>On the thread that built the subscriber (the UI thread).</summary>
        UserInterface
        ''' <summary>On a pool thread, off the UI thread.</summary>
        Background
    End Enum

    ''' <summary>Every raise of the event reaches the subscriptions of the same topic text.</summary>
    <AttributeUsage(AttributeTargets.Event)>
    Public Class EventPublicationAttribute
        Inherits Attribute

        ''' <summary>
        ''' The scope is ignored in this stub, so every publication reaches every subscription with
        ''' its topic. In the library, a WorkItem or Descendants scope limits delivery to part of
        ''' the work-item tree.
        ''' </summary>
        Public Sub New(ByVal topic As String, ByVal scope As PublicationScope)
            Me.Topic = topic
        End Sub

        Public ReadOnly Property Topic As String
    End Class

    <AttributeUsage(AttributeTargets.Method)>
    Public Class EventSubscriptionAttribute
        Inherits Attribute

        Public Sub New(ByVal topic As String)
            Me.Topic = topic
        End Sub

        Public ReadOnly Property Topic As String
        ''' <summary>
        ''' This defaults to UserInterface here, unlike the library, where the default is Publisher.
        ''' </summary>
        Public Property Thread As ThreadOption
    End Class

    ''' <summary>Joins published events to subscribed methods by exact topic text.</summary>
    Friend Class Broker
        Private Class Subscription
            Public Target As Object
            Public Method As MethodInfo
            Public Topic As String
            Public Thread As ThreadOption
            Public Context As SynchronizationContext
        End Class

        Private Class Publication
            Public Target As Object
            Public [Event] As EventInfo
            Public Handler As [Delegate]
            Public Broker As Broker
            Public Topic As String

            Public Sub Fire(ByVal sender As Object, ByVal e As EventArgs)
                Broker.Fire(Topic, sender, e)
            End Sub
        End Class

        Private ReadOnly _subscriptions As New List(Of Subscription)
        Private ReadOnly _publications As New List(Of Publication)

        Public Sub Register(ByVal item As Object)
            SyncLock Me
                For Each evt In item.GetType().GetEvents()
                    Dim attribute = evt.GetCustomAttribute(Of EventPublicationAttribute)()
                    If attribute Is Nothing Then Continue For
                    Dim publication As New Publication With {.Target = item, .[Event] = evt, .Broker = Me, .Topic = attribute.Topic}
                    publication.Handler = [Delegate].CreateDelegate(evt.EventHandlerType, publication, GetType(Publication).GetMethod("Fire"))
                    evt.AddEventHandler(item, publication.Handler)
                    _publications.Add(publication)
                Next
                For Each method In item.GetType().GetMethods()
                    Dim attribute = method.GetCustomAttribute(Of EventSubscriptionAttribute)()
                    If attribute Is Nothing Then Continue For
                    _subscriptions.Add(New Subscription With {.Target = item, .Method = method, .Topic = attribute.Topic,
                                                              .Thread = attribute.Thread, .Context = SynchronizationContext.Current})
                Next
            End SyncLock
        End Sub

        Public Sub Unregister(ByVal item As Object)
            SyncLock Me
                _subscriptions.RemoveAll(Function(s) s.Target Is item)
                For Each publication In _publications.Where(Function(p) p.Target Is item)
                    publication.[Event].RemoveEventHandler(item, publication.Handler)
                Next
                _publications.RemoveAll(Function(p) p.Target Is item)
            End SyncLock
        End Sub

        Private Sub Fire(ByVal topic As String, ByVal sender As Object, ByVal e As EventArgs)
            Dim subscriptions As Subscription()
            SyncLock Me
                subscriptions = _subscriptions.Where(Function(s) s.Topic = topic).ToArray()
            End SyncLock
            For Each subscription In subscriptions
                Dim handler As Action = Sub() subscription.Method.Invoke(subscription.Target, New Object() {sender, e})
                If subscription.Thread = ThreadOption.Background Then
                    ThreadPool.QueueUserWorkItem(Sub(state) RunInBackground(handler))
                ElseIf subscription.Context Is Nothing OrElse subscription.Context Is SynchronizationContext.Current Then
                    Invoke(handler)
                Else
                    subscription.Context.Send(Sub(state) Invoke(handler), Nothing)
                End If
            Next
        End Sub

        Private Shared Sub Invoke(ByVal handler As Action)
            Try
                handler()
            Catch ex As TargetInvocationException
                System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            End Try
        End Sub

        ''' <summary>A background handler has no caller to throw to, so its error is reported on the console.</summary>
        Private Shared Sub RunInBackground(ByVal handler As Action)
            Try
                Invoke(handler)
            Catch ex As Exception
                Console.Error.WriteLine("Background event handler failed: " & ex.ToString())
            End Try
        End Sub
    End Class
End Namespace
