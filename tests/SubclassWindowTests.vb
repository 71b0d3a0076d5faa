Imports System.Reflection
Imports App.Forms
Imports Brarevia.NetSubclass
Imports Xunit

''' <summary>
''' xUnit builds a new instance for each test, so every test starts with its own shown form and
''' subclass window, and Dispose releases both afterwards.
''' </summary>
Public Class SubclassWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Standard Win32 message ids: Invalidate queues WM_PAINT and a width change sends
    ''' WM_WINDOWPOSCHANGED.
    ''' </summary>
    Private Const WM_PAINT As Integer = 15
    Private Const WM_WINDOWPOSCHANGED As Integer = 71

    Private ReadOnly _form As New Form()
    ''' <summary>
    ''' Modal forms the timer has closed, so a test can count how many notices the constructor
    ''' showed.
    ''' </summary>
    Private ReadOnly _notices As New List(Of Form)
    ''' <summary>
    ''' Filled by the three logging handlers and emptied by each Stir call.
    ''' </summary>
    Private ReadOnly _log As New List(Of String)
    Private _window As SubclassWindow

    Public Sub New()
        _form.Show()
        ' The evaluation notice is modal: press its OK button as a user would, once it shows.
        Dim presser As New Timer() With {.Interval = 50}
        ' The notice's modal loop keeps pumping messages inside the constructor, so this UI-thread
        ' timer can still tick and click the accept button of the first modal form it finds.
        AddHandler presser.Tick, Sub()
                                     Dim notice As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                     If notice IsNot Nothing Then _notices.Add(notice) : notice.AcceptButton.PerformClick()
                                 End Sub
        presser.Start()
        ' The Finally block stops the presser even if the constructor throws, so no later modal
        ' form gets clicked.
        Try
            _window = New SubclassWindow(_form.Handle)
        Finally
            presser.Dispose()
        End Try
        ' These handlers are attached only after construction, so nothing raised during setup
        ' reaches the log.
        AddHandler _window.MessageBefore, Sub(ByRef m As Message, ByRef handled As Boolean, ByRef value As Integer) _log.Add("before " & m.Msg)
        AddHandler _window.MessageAfter, Sub(ByRef m As Message, ByRef value As Integer) _log.Add("after " & m.Msg)
        AddHandler _window.MessagePosted, Sub(id As Integer, value As Integer) _log.Add("posted " & id & " " & value)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _window.Dispose()
        _form.Dispose()
    End Sub

    ' Resizes and repaints the form, then pumps its queue.
    Private Function Stir() As List(Of String)
        ' Stir returns this same list, so a log a test holds is cleared and refilled by the next
        ' Stir call.
        _log.Clear()
        _form.Width += 10
        _form.Invalidate()
        Dim until As Date = Date.Now.AddMilliseconds(200)
        ' Pumps for 200 ms, sleeping 5 ms between passes so the loop does not spin.
        Do While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Return _log
    End Function

    <Fact>
    Public Sub ConstructorGoesOnOnlyAfterTheNoticeIsClosedWithOk()
        ' Exactly one notice appeared, it was the about form, and pressing OK disposed it.
        Assert.Equal(1, _notices.Count)
        Assert.IsType(Of AboutForm)(_notices(0))
        Assert.True(_notices(0).IsDisposed)
    End Sub

    <Fact>
    Public Sub MessageBeforeThenDefaultHandlingUnlessHandledThenMessageAfter()
        Dim handledNow As Boolean = False
        Dim results As New List(Of IntPtr)
        ' Runs after the logging handler, sets a result of 77 and decides from handledNow whether
        ' default handling is skipped.
        AddHandler _window.MessageBefore, Sub(ByRef m As Message, ByRef handled As Boolean, ByRef value As Integer)
                                              m.Result = New IntPtr(77)
                                              handled = handledNow
                                          End Sub
        AddHandler _window.MessageAfter, Sub(ByRef m As Message, ByRef value As Integer) results.Add(m.Result)

        Dim log As List(Of String) = Stir()
        ' Of the entries for id 71, the first two must be before and then after.
        Assert.Equal({"before " & WM_WINDOWPOSCHANGED, "after " & WM_WINDOWPOSCHANGED}, log.Where(Function(l) l.EndsWith(" " & WM_WINDOWPOSCHANGED)).Take(2))
        ' Unhandled, default handling runs, and no MessageAfter call sees 77 as the result.
        Assert.DoesNotContain(New IntPtr(77), results)

        handledNow = True
        results.Clear()
        Stir()
        Assert.NotEmpty(results)
        ' Handled, every MessageAfter call still sees the 77 set before.
        Assert.All(results, Sub(r) Assert.Equal(New IntPtr(77), r))
    End Sub

    <Fact>
    Public Sub EmptyFiltersInterceptAllElseOnlyListedIds()
        ' Field 1 of each entry is the message id, so with no filters more than one distinct id
        ' must appear.
        Assert.True(Stir().Select(Function(l) l.Split(" "c)(1)).Distinct().Count() > 1)

        _window.Filters.Add(WM_WINDOWPOSCHANGED)
        Dim log As List(Of String) = Stir()
        Assert.Contains("before " & WM_WINDOWPOSCHANGED, log)
        ' With only id 71 listed, every entry, posted ones included, must be for 71.
        Assert.All(log, Sub(l) Assert.EndsWith(" " & WM_WINDOWPOSCHANGED, l))
    End Sub

    <Fact>
    Public Sub DisabledRaisesNoEventsUntilEnabledAgain()
        _window.Enabled = False
        Assert.Empty(Stir())
        _window.Enabled = True
        Assert.NotEmpty(Stir())
    End Sub

    <Fact>
    Public Sub DisposeStopsEventsAndClearsFilters()
        _window.Dispose()
        Assert.Empty(Stir())
        Assert.Null(_window.Filters)
    End Sub

    <Fact>
    Public Sub NonZeroReturnValueIsPostedBackAsMessagePosted()
        ' A return value of Msg times two posts back, for example, "posted 71 142".
        AddHandler _window.MessageBefore, Sub(ByRef m As Message, ByRef handled As Boolean, ByRef value As Integer) value = m.Msg * 2
        Assert.Contains("posted " & WM_WINDOWPOSCHANGED & " " & WM_WINDOWPOSCHANGED * 2, Stir())
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub PostedMessageIsFilteredByItsOriginalId(listed As Boolean)
        _window.Filters.Add(WM_WINDOWPOSCHANGED)
        AddHandler _window.MessageBefore, Sub(ByRef m As Message, ByRef handled As Boolean, ByRef value As Integer)
                                              value = 5
                                              ' In the unlisted case the filters are swapped to
                                              ' WM_PAINT during MessageBefore, so the before entry
                                              ' is logged but the post-back for id 71 is not.
                                              If Not listed Then _window.Filters.Clear() : _window.Filters.Add(WM_PAINT)
                                          End Sub
        Dim log As List(Of String) = Stir()
        Assert.Contains("before " & WM_WINDOWPOSCHANGED, log)
        Assert.Equal(listed, log.Contains("posted " & WM_WINDOWPOSCHANGED & " 5"))
    End Sub

    <Fact>
    Public Sub AboutBoxShowsFileVersionAndClosesOnOkOrMailLink()
        Dim version As String = GetType(SubclassWindow).Assembly.GetCustomAttribute(Of AssemblyFileVersionAttribute)().Version
        Using about As New AboutForm()
            about.Show()
            Assert.EndsWith(" " & version, about.LabVersion.Text)
            about.ButOK.PerformClick()
            Assert.True(about.IsDisposed)
        End Using
        Using about As New AboutForm()
            about.Show()
            ' OnClick is protected, so reflection raises the label's Click as a user's click
            ' would.
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(about.LabMail, {EventArgs.Empty})
            Assert.True(about.IsDisposed)
        End Using
    End Sub
End Class
