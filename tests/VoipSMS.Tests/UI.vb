Imports System.Reflection
Imports Microsoft.WindowsMobile.PocketOutlook.MessageInterception

''' <summary>
''' Drives the program's windows as a user would: each answer waits, on a timer of its own that
''' also ticks inside modal loops, for a window to open and then acts on it.
''' </summary>
Friend Module UI
    Friend ReadOnly Shown As New List(Of String)
    Private ReadOnly lstTimers As New List(Of Timer)
    Private tmrGuard As Timer
    Private frmStarted As frmMain
    Private exFailure As Exception

    Friend Sub Fresh()
        ' As under Application.Run, so that background workers finish on this thread.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        For Each tmr As Timer In lstTimers
            tmr.Dispose()
        Next
        lstTimers.Clear()
        If tmrGuard IsNot Nothing Then tmrGuard.Dispose()
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            f.Dispose()
        Next
        If frmStarted IsNot Nothing Then RemoveHandler modMain.MessageInterceptor.MessageReceived, AddressOf frmStarted.MessageReceived
        modMain.MessageInterceptor = New MessageInterceptor
        Shown.Clear()
        exFailure = Nothing
        ' Closes the windows of a test that waits too long, so that it fails instead of hanging.
        tmrGuard = New Timer With {.Interval = 30000}
        AddHandler tmrGuard.Tick, Sub()
                                      tmrGuard.Stop()
                                      exFailure = If(exFailure, New TimeoutException)
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse.ToList
                                          If Not TypeOf f Is frmMain Then f.Close()
                                      Next
                                  End Sub
        tmrGuard.Start()
        For Each strFile As String In {"Accounts.xml", "Favorites.xml", "Settings.txt", "inbox.txt", "sentitems.txt", "inbox.xml", "sentitems.xml"}
            File.Delete(Path.Combine(ApplicationPath, strFile))
        Next
        Dim strPhone As String = Path.Combine(ApplicationPath, "phone")
        If Directory.Exists(strPhone) Then Directory.Delete(strPhone, True)
        Environment.SetEnvironmentVariable("PHONE_DIR", strPhone)
        Environment.CurrentDirectory = ApplicationPath
        modMain.Accounts.AccountList.Clear()
        modMain.Favorites.FavoriteList.Clear()
        For Each strName As String In {"store", "store_location", "store_password", "favorites", "defaultaccount", "defaultcountrycode", "autocompletedelay", "displaysip", "incoming_display", "incoming_notify", "incoming_sound", "incoming_intercept"}
            Settings.setSetting(strName, "")
        Next
    End Sub

    ''' <summary>
    ''' Starts the program as Sub Main does, from what is saved, and shows its main window.
    ''' </summary>
    Friend Function Start(ParamArray args() As String) As frmMain
        modMain.Accounts.AccountList.Clear()
        modMain.Favorites.FavoriteList.Clear()
        frmStarted = modMain.Start(args)
        frmStarted.Show()
        Application.DoEvents()
        Return frmStarted
    End Function

    Friend Sub OnForm(Of T As Form)(ByVal act As Action(Of T), Optional ByVal ready As Func(Of T, Boolean) = Nothing)
        OnWindow(Function(f) TypeOf f Is T AndAlso (ready Is Nothing OrElse ready(DirectCast(f, T))), Sub(f) act(DirectCast(f, T)))
    End Sub

    ''' <summary>
    ''' Notes the text of the next message box in Shown and clicks its button of that name.
    ''' </summary>
    Friend Sub OnMessageBox(ByVal button As String)
        OnWindow(Function(f) f.GetType.Name = "MessageBoxForm",
                 Sub(f)
                     Shown.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                     For Each btn As Button In CType(f.GetType.GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button())
                         If btn IsNot Nothing AndAlso btn.Text.Replace("&", "") = button Then btn.PerformClick()
                     Next
                 End Sub)
    End Sub

    Private Sub OnWindow(ByVal fits As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim frmFit As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso fits(f))
                                 If frmFit Is Nothing Then Exit Sub
                                 tmr.Dispose()
                                 lstTimers.Remove(tmr)
                                 Try
                                     act(frmFit)
                                 Catch ex As Exception
                                     exFailure = If(exFailure, ex)
                                     frmFit.Close()
                                 End Try
                             End Sub
        lstTimers.Add(tmr)
        tmr.Start()
    End Sub

    Friend Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim dtEnd As DateTime = DateTime.Now.AddSeconds(20)
        Do
            If exFailure IsNot Nothing Then Throw New Exception("an answer failed", exFailure)
            If done() Then Exit Do
            Assert.True(DateTime.Now < dtEnd, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Waits until every answer given has been used.
    ''' </summary>
    Friend Sub PumpAnswers()
        PumpUntil(Function() lstTimers.Count = 0)
    End Sub

    ''' <summary>
    ''' Selects that item alone, as a tap on it does.
    ''' </summary>
    Friend Sub Tap(ByVal lvw As ListView, ByVal index As Integer)
        For Each lviItem As ListViewItem In lvw.Items
            lviItem.Selected = (lviItem.Index = index)
        Next
    End Sub

    Friend Function NewMessage(ByVal nr As String, ByVal name As String, ByVal body As String, ByVal time As DateTime) As Message
        Dim msg As New Message
        msg.RecipientNr = nr
        msg.RecipientName = name
        msg.Body = body
        msg.DateTime = time
        Return msg
    End Function
End Module
