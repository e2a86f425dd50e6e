' The Windows Forms tests share one GUI, so they stay in one class and run one at a time.
Public Class ProgramTests
    ' Starts the program through its own entry point, as a user does, and returns its main form.
    Private Shared Function Start(ByRef run As Thread) As Form
        run = New Thread(Sub() GetType(Loading).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}))
        run.IsBackground = True
        run.SetApartmentState(ApartmentState.STA)
        run.Start()
        Do Until Application.OpenForms.Count > 0 AndAlso Application.OpenForms(0).IsHandleCreated
            Thread.Sleep(50)
        Loop
        Return Application.OpenForms(0)
    End Function

    <Fact>
    Public Sub StartsOnLoadingAndEndsWhenItCloses()
        Dim run As Thread = Nothing
        Dim main = Start(run)
        Assert.IsType(Of Loading)(main)
        Assert.Equal("Progress Bar Race!", main.Text)
        main.Invoke(New MethodInvoker(AddressOf main.Close))
        Assert.True(run.Join(10000))
    End Sub

    <Fact>
    Public Sub UpdatesButtonOpensANewUpdatesWindowEachTime()
        Dim run As Thread = Nothing
        Dim main = Start(run)
        main.Invoke(New MethodInvoker(
            Sub()
                Dim button = DirectCast(main.Controls("Button1"), Button)
                button.PerformClick()
                Dim first = Application.OpenForms("Updates")
                Assert.Equal("Updates - Progress Bar Race!", first.Text)
                first.Close()
                button.PerformClick()
                Assert.NotSame(first, Application.OpenForms("Updates"))
                Application.OpenForms("Updates").Close()
                main.Close()
            End Sub))
        Assert.True(run.Join(10000))
    End Sub
End Class
