' Stand-in for the Composite UI Application Block library: the event broker. Every
' EventPublication event of a registered object fires its topic, and the topic calls every
' EventSubscription method of every registered object, in any work item.
Imports System.Runtime.ExceptionServices
Imports System.Threading

Namespace Microsoft.Practices.CompositeUI.EventBroker

    Public Class EventTopic
        Private ReadOnly _subscribers As New List(Of Subscriber)

        Private Class Subscriber
            Public Target As Object
            Public Method As MethodInfo
            Public Context As SynchronizationContext
            Public ThreadId As Integer
        End Class

        Friend Sub AddSubscriber(ByVal target As Object, ByVal method As MethodInfo, ByVal thread As ThreadOption)
            Dim context As SynchronizationContext = Nothing
            If thread = ThreadOption.UserInterface Then
                context = SynchronizationContext.Current
                If context Is Nothing Then context = New WindowsFormsSynchronizationContext()
            End If
            _subscribers.Add(New Subscriber With {.Target = target, .Method = method, .Context = context, .ThreadId = System.Threading.Thread.CurrentThread.ManagedThreadId})
        End Sub

        Friend Sub RemoveTarget(ByVal target As Object)
            _subscribers.RemoveAll(Function(s) s.Target Is target)
        End Sub

        ''' <summary>Calls every subscriber with the sender and arguments of the publication.</summary>
        Public Sub Fire(ByVal sender As Object, ByVal e As EventArgs)
            For Each s As Subscriber In _subscribers.ToArray()
                Dim current As Subscriber = s
                If current.Context Is Nothing OrElse current.ThreadId = System.Threading.Thread.CurrentThread.ManagedThreadId Then
                    Invoke(current, sender, e)
                Else
                    current.Context.Send(Sub(state) Invoke(current, sender, e), Nothing)
                End If
            Next
        End Sub

        Private Shared Sub Invoke(ByVal s As Subscriber, ByVal sender As Object, ByVal e As EventArgs)
            Try
                s.Method.Invoke(s.Target, New Object() {sender, e})
            Catch ex As TargetInvocationException
                ' The subscriber's exception ends Fire here, before any later subscriber runs. The
                ' Composite UI Application Block instead calls every subscriber and then throws
                ' one EventTopicException that holds all the failures.
                ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            End Try
        End Sub
    End Class

    Friend Class EventBrokerService
        Private ReadOnly _topics As New Dictionary(Of String, EventTopic)
        Private ReadOnly _publications As New List(Of Publication)

        Private Class Publication
            Public Target As Object
            Public [Event] As EventInfo
            Public Handler As [Delegate]
        End Class

        Public Function Topic(ByVal name As String) As EventTopic
            If Not _topics.ContainsKey(name) Then _topics(name) = New EventTopic()
            Return _topics(name)
        End Function

        Public Sub Register(ByVal target As Object)
            For Each ev As EventInfo In target.GetType().GetEvents()
                For Each pub As EventPublicationAttribute In ev.GetCustomAttributes(GetType(EventPublicationAttribute), True)
                    Dim handler As [Delegate] = [Delegate].CreateDelegate(ev.EventHandlerType, Topic(pub.Topic), GetType(EventTopic).GetMethod("Fire"))
                    ev.AddEventHandler(target, handler)
                    _publications.Add(New Publication With {.Target = target, .Event = ev, .Handler = handler})
                Next
            Next
            For Each m As MethodInfo In target.GetType().GetMethods()
                For Each subscription As EventSubscriptionAttribute In m.GetCustomAttributes(GetType(EventSubscriptionAttribute), True)
                    Topic(subscription.Topic).AddSubscriber(target, m, subscription.Thread)
                Next
            Next
        End Sub

        Public Sub Unregister(ByVal target As Object)
            For Each t As EventTopic In _topics.Values
                t.RemoveTarget(target)
            Next
            For Each p As Publication In _publications.FindAll(Function(x) x.Target Is target)
                p.Event.RemoveEventHandler(target, p.Handler)
                _publications.Remove(p)
            Next
        End Sub
    End Class

End Namespace
