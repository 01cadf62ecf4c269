Namespace DataService

    ' The completion delegates of the client's Async operations; each hands on its typed event arguments.
    Public Delegate Sub Interest_GetCountryListCompletedEventHandler(ByVal sender As Object, ByVal e As Interest_GetCountryListCompletedEventArgs)

    ''' <summary>
    ''' The country interest, interest list and update list handlers follow the same pattern. A
    ''' method meant for one of them declares its e parameter with the matching
    ''' Interest_...CompletedEventArgs type.
    ''' </summary>
    Public Delegate Sub Interest_GetCountryInterestListCompletedEventHandler(ByVal sender As Object, ByVal e As Interest_GetCountryInterestListCompletedEventArgs)

    Public Delegate Sub Interest_GetInterestListCompletedEventHandler(ByVal sender As Object, ByVal e As Interest_GetInterestListCompletedEventArgs)

    Public Delegate Sub Interest_GetUpdateListCompletedEventHandler(ByVal sender As Object, ByVal e As Interest_GetUpdateListCompletedEventArgs)

    ''' <summary>
    ''' The four update delegates, from HasUpdate to GetUpdateVersionInfo, are separate types even
    ''' though their signatures have the same shape. So each event takes handlers that convert to
    ''' its own delegate.
    ''' </summary>
    Public Delegate Sub HasUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As HasUpdateCompletedEventArgs)

    Public Delegate Sub GetUpdateSizeCompletedEventHandler(ByVal sender As Object, ByVal e As GetUpdateSizeCompletedEventArgs)

    Public Delegate Sub GetUpdateContentCompletedEventHandler(ByVal sender As Object, ByVal e As GetUpdateContentCompletedEventArgs)

    Public Delegate Sub GetUpdateVersionInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetUpdateVersionInfoCompletedEventArgs)

    ''' <summary>
    ''' Ping and the two subscription delegates below keep the same order of sender first, then
    ''' arguments, so handlers are written as Sub(sender, e).
    ''' </summary>
    Public Delegate Sub PingCompletedEventHandler(ByVal sender As Object, ByVal e As PingCompletedEventArgs)

    Public Delegate Sub IsSubscriptedCompletedEventHandler(ByVal sender As Object, ByVal e As IsSubscriptedCompletedEventArgs)

    Public Delegate Sub GetSubscriptionInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetSubscriptionInfoCompletedEventArgs)

End Namespace
