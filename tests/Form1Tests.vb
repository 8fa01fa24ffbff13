''' <summary>
''' Drives Form1 as a user does, against the driver stand-in of stubs/.
''' </summary>
Public Class Form1Tests

    ' Lets the form's messages run until Done holds or two seconds pass.
    Private Shared Function RunUntil(ByVal Done As Func(Of Boolean)) As Boolean
        Dim Limit As Date = Date.Now.AddSeconds(2)
        Do Until Done() OrElse Date.Now > Limit
            ' DoEvents runs the form's pending messages and timer ticks on this thread, and the
            ' short sleep keeps the loop from spinning at full speed.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        ' Done is checked once more after the loop, so a condition that became true right at the
        ' limit still gives True.
        Return Done()
    End Function

    ' True when the Coil picture shows image Index of ImageList1.
    Private Shared Function Shows(ByVal Form As Form1, ByVal Index As Integer) As Boolean
        ' Only the top-left 16 by 16 pixels are compared, so both images must be at least that
        ' size or GetPixel throws.
        Dim Shown As Bitmap = Form.Picture1.Image
        Dim Expected As Bitmap = Form.ImageList1.Images.Item(Index)
        For X As Integer = 0 To 15
            For Y As Integer = 0 To 15
                If Shown.GetPixel(X, Y) <> Expected.GetPixel(X, Y) Then Return False
            Next
        Next
        Return True
    End Function

    ' Runs Action, answering each message box with OK; returns their texts in order
    ' (Mono's message box keeps its text in the field msgbox_text).
    Private Shared Function Messages(ByVal Action As Action) As List(Of String)
        Dim Texts As New List(Of String)
        ' A Windows Forms timer only ticks while messages are processed, such as inside a message
        ' box's own loop or RunUntil's DoEvents.
        Dim Answer As New Timer With {.Interval = 50}
        AddHandler Answer.Tick, Sub()
                                    ' The open forms are copied to a list first, because closing a
                                    ' box while enumerating would change the collection.
                                    For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        ' Every open form other than Form1 is taken to be a
                                        ' message box.
                                        If TypeOf Box Is Form1 Then Continue For
                                        Texts.Add(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box))
                                        Box.Close()
                                    Next
                                End Sub
        Answer.Start()
        Try
            Action()
        Finally
            ' Disposing in Finally stops the timer even if Action throws, so it cannot answer
            ' boxes shown later.
            Answer.Dispose()
        End Try
        Return Texts
    End Function

    <Fact>
    Public Sub StartOpensTheBoardAndShowsItsInput()
        Dim Form As New Form1
        ' The starting image is kept so that a change can be detected by reference.
        Dim Initial As Image = Form.Picture1.Image
        Try
            Assert.Empty(Messages(AddressOf Form.Show))
            Assert.True(RunUntil(Function() Form.Picture1.Image IsNot Initial))
            Assert.True(Shows(Form, 1))
        Finally
            Form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StartWithAnotherBoardIdShowsBothMessagesAndCloses()
        ' The variable is set before the form is created and cleared in Finally, so later tests
        ' run without it.
        Environment.SetEnvironmentVariable("SACOMSW_ID", "1")
        Dim Form As New Form1
        Try
            ' Both texts must appear exactly once, in this order.
            Assert.Equal({"指定のデバイスが見つからない", "ID番号を確認してください"}, Messages(AddressOf Form.Show))
            Assert.True(RunUntil(Function() Not Form.Visible))
        Finally
            Environment.SetEnvironmentVariable("SACOMSW_ID", Nothing)
            Form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RelayOnShowsImage0AndRelayOffImage1Again()
        Dim Form As New Form1
        Try
            Assert.Empty(Messages(AddressOf Form.Show))
            Form.RelayOn.PerformClick()
            Assert.True(RunUntil(Function() Shows(Form, 0)))
            Form.RelayOff.PerformClick()
            Assert.True(RunUntil(Function() Shows(Form, 1)))
        Finally
            Form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CloseClosesTheBoardSoANewFormOpensIt()
        Dim First As New Form1
        Assert.Empty(Messages(AddressOf First.Show))
        ' Second's Show raising no boxes relies on First having closed the board.
        First.Close()
        Dim Second As New Form1
        Try
            Assert.Empty(Messages(AddressOf Second.Show))
        Finally
            Second.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReadErrorClosesTheWindow()
        Dim Form As New Form1
        Try
            Assert.Empty(Messages(AddressOf Form.Show))
            ' Messages wraps the wait so the box raised while messages run is answered and its
            ' text recorded.
            Sacomsw_Device_Close(0)
            Assert.Equal({"指定のデバイスはオープンされてない"}, Messages(Sub() RunUntil(Function() Not Form.Visible)))
        Finally
            Form.Close()
        End Try
    End Sub

End Class
