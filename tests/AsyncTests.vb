Public Class AsyncTests
    
    ''' <summary>
    ''' Bounds every wait, so a completion that never arrives fails the test after 20 seconds
    ''' instead of hanging the run.
    ''' </summary>
    Private Shared ReadOnly Wait As TimeSpan = TimeSpan.FromSeconds(20)
    
    <Fact>
    Public Sub EachAsyncCallRaisesItsCompletedEventWithResultAndState()
        Dim service As CodeLibServices = Client()
        Dim completed As New Concurrent.ConcurrentDictionary(Of String, Object)()
        ' The count must equal the number of Async calls below: with fewer calls the wait times
        ' out, and with more it returns before every event has arrived.
        Dim done As New Threading.CountdownEvent(8)
        ' The dictionary and the countdown let handlers record results from whatever thread raises
        ' the event.
        Dim keep As Action(Of String, Object) = Sub(name, e)
                                                    completed(name) = e
                                                    done.Signal()
                                                End Sub
        AddHandler service.AuthenticateCompleted, Sub(sender, e) keep("Authenticate", e)
        AddHandler service.GetDBsCompleted, Sub(sender, e) keep("GetDBs", e)
        AddHandler service.GetItemsCompleted, Sub(sender, e) keep("GetItems", e)
        AddHandler service.GetItemsIDCompleted, Sub(sender, e) keep("GetItemsID", e)
        AddHandler service.GetFilesIDCompleted, Sub(sender, e) keep("GetFilesID", e)
        AddHandler service.GetPicsIDCompleted, Sub(sender, e) keep("GetPicsID", e)
        AddHandler service.GetWebIDCompleted, Sub(sender, e) keep("GetWebID", e)
        AddHandler service.GetURLIDCompleted, Sub(sender, e) keep("GetURLID", e)
        ' Each call passes its operation name as user state, so the check on UserState catches a
        ' completion raised on the wrong event or carrying the wrong state.
        service.AuthenticateAsync("Authenticate")
        service.GetDBsAsync("anna", "GetDBs")
        ' 36500 days reaches back about a century, so every item of Sample.mdb should count as
        ' changed and the result should not be empty.
        service.GetItemsAsync("Sample.mdb", 36500, "GetItems")
        service.GetItemsIDAsync("Sample.mdb", 2, "GetItemsID")
        service.GetFilesIDAsync("Sample.mdb", 2, "GetFilesID")
        service.GetPicsIDAsync("Sample.mdb", 2, "GetPicsID")
        service.GetWebIDAsync("Sample.mdb", 2, "GetWebID")
        service.GetURLIDAsync("Sample.mdb", 2, "GetURLID")
        ' Wait returns False if fewer than eight handlers have signalled within the time limit.
        Assert.True(done.Wait(Wait))
        For Each pair In completed
            ' pair.Value is typed Object, so UserState, Error and Result are bound at run time.
            Assert.Equal(pair.Key, pair.Value.UserState)
            Assert.Null(pair.Value.Error)
            ' Authenticate returns no data set, so only the other operations are checked for rows.
            If pair.Key <> "Authenticate" Then Assert.NotEmpty(pair.Value.Result.Tables(0).Rows)
        Next
    End Sub
    
    <Fact>
    Public Sub FailedCallSetsErrorAndResultThrows()
        Dim service As CodeLibServices = Client("wrong")
        Dim completed As GetDBsCompletedEventArgs = Nothing
        Dim done As New Threading.ManualResetEventSlim()
        AddHandler service.GetDBsCompleted, Sub(sender, e)
                                                completed = e
                                                done.Set()
                                            End Sub
        service.GetDBsAsync("anna", "state")
        Assert.True(done.Wait(Wait))
        Assert.Equal("state", completed.UserState)
        Assert.IsType(Of SoapException)(completed.Error)
        ' Reading Result on failed arguments throws a TargetInvocationException that wraps the
        ' stored error.
        Assert.Throws(Of Reflection.TargetInvocationException)(Function() completed.Result)
    End Sub
    
    <Fact>
    Public Sub CancelAsyncCancelsAPendingCall()
        ' This endpoint takes the connection and never answers, so the call stays pending.
        Dim silent As New Sockets.TcpListener(IPAddress.Loopback, 0)
        silent.Start()
        Dim service As CodeLibServices = Client()
        ' The listener took port 0, so the system chose a free port; LocalEndpoint reports which
        ' one.
        service.Url = "http://localhost:" & CType(silent.LocalEndpoint, IPEndPoint).Port & "/"
        Dim completed As GetItemsCompletedEventArgs = Nothing
        Dim done As New Threading.ManualResetEventSlim()
        AddHandler service.GetItemsCompleted, Sub(sender, e)
                                                  completed = e
                                                  done.Set()
                                              End Sub
        Dim state As New Object()
        service.GetItemsAsync("Sample.mdb", 7, state)
        ' The same state object that started the call identifies it for CancelAsync. The Completed
        ' event is still raised, with Cancelled set.
        service.CancelAsync(state)
        Assert.True(done.Wait(Wait))
        Assert.True(completed.Cancelled)
        Assert.Same(state, completed.UserState)
        silent.Stop()
    End Sub
End Class
