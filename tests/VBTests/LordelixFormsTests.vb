Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports Lordelix.Forms

Public Class LordelixFormsTests

    <Fact>
    Public Sub DateFilterSetup_PresetGivesItsRangeAndRaisesTheEvent()
        Dim filter As New DateFilterSetup
        Dim reported As DateRangeChangedEventArgs = Nothing
        AddHandler filter.DateRangeChanged, Sub(sender, e) reported = e
        filter.DateSelectionMode = EDateSelectionMode.Yesterday
        Assert.Equal(Date.Today.AddDays(-1), filter.StartDate)
        Assert.Equal(Date.Today, filter.EndDate)
        Assert.Equal(Date.Today.AddDays(-1), reported.StartDate)
        Assert.Equal(Date.Today, reported.EndDate)
    End Sub

    <Fact>
    Public Sub DateFilterSetup_RefusesAStartNotBeforeTheEndAndClampsToItsLimits()
        Dim filter As New DateFilterSetup
        filter.DateSelectionMode = EDateSelectionMode.LastMonth
        Dim start As Date = filter.StartDate
        Dim raised As Integer = 0
        AddHandler filter.DateRangeChanged, Sub(sender, e) raised += 1
        filter.StartDate = filter.EndDate
        Assert.Equal(start, filter.StartDate)
        Assert.Equal(0, raised)

        filter.MinDate = start.AddDays(3)
        Assert.Equal(start.AddDays(3), filter.StartDate)
        filter.MaxDate = start.AddDays(10)
        Assert.Equal(start.AddDays(10), filter.EndDate)
        Assert.Equal(2, raised)
    End Sub

    <Fact>
    Public Sub EasyUDP_DatagramSentToItselfArrives()
        Dim udp As New EasyUDP With {.LocalPort = 47611, .RemotePort = 47611, .RemoteAddress = "127.0.0.1"}
        Dim arrived As New ManualResetEvent(False)
        AddHandler udp.DataArrival, Sub() arrived.Set()
        udp.Start()
        Try
            Assert.Equal(5, udp.SendMessage(System.Text.Encoding.ASCII.GetBytes("hello")))
            Assert.True(arrived.WaitOne(5000))
            Assert.Equal("hello", System.Text.Encoding.ASCII.GetString(udp.Message))
            Assert.Equal(5, udp.BytesReceived)
        Finally
            udp.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub EasyUDP_EachHandlerReadsItsOwnDatagramFromAnyPortUntilDisposed()
        Dim container As New Container
        Dim udp As New EasyUDP(container) With {.LocalPort = 47612}
        Dim messages As New List(Of String)
        AddHandler udp.DataArrival, Sub()
                                        Thread.Sleep(200)
                                        SyncLock messages
                                            messages.Add(System.Text.Encoding.ASCII.GetString(udp.Message))
                                        End SyncLock
                                    End Sub
        udp.Start()
        Using client As New System.Net.Sockets.UdpClient
            For Each text As String In {"one", "two"}
                client.Send(System.Text.Encoding.ASCII.GetBytes(text), text.Length, "127.0.0.1", 47612)
            Next
            For i As Integer = 1 To 50
                If messages.Count >= 2 Then Exit For
                Thread.Sleep(100)
            Next
            Assert.Equal({"one", "two"}, messages)
            Assert.Equal(47612, udp.LocalPort)

            container.Dispose()
            client.Send({1}, 1, "127.0.0.1", 47612)
            Thread.Sleep(500)
            Assert.Equal(2, messages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DrawingHelper_RoundedRectRoundsOnlyTheGivenCorners()
        Dim square As PointF() = DrawingHelper.RoundedRect(0, 0, 100, 40, 5, 0).PathPoints
        Assert.Contains(New PointF(0, 0), square)
        Assert.Contains(New PointF(100, 40), square)
        Dim rounded As GraphicsPath = DrawingHelper.RoundedRect(0, 0, 100, 40, 5, Corner.TopLeft)
        Assert.DoesNotContain(New PointF(0, 0), rounded.PathPoints)
        Assert.Contains(New PointF(100, 0), rounded.PathPoints)
        Assert.Contains(New PointF(95, 0), rounded.PathPoints)
        Assert.Equal(New RectangleF(0, 0, 100, 40), rounded.GetBounds())
    End Sub

    <Fact>
    Public Sub DrawingHelper_ToInt32Floors()
        Assert.Equal(2, DrawingHelper.ToInt32(2.7))
        Assert.Equal(-3, DrawingHelper.ToInt32(-2.5))
        Assert.Throws(Of OverflowException)(Function() DrawingHelper.ToInt32(Double.NaN))
    End Sub

    <Fact>
    Public Sub AlphaGradientPanel_PaintsItsGradientAndBorder()
        Dim panel As New AlphaGradientPanel With {.Size = New Size(60, 40), .GradientMode = LinearGradientMode.Horizontal, .Border = True, .BorderColor = Color.Red}
        panel.Colors.Add(New ColorWithAlpha With {.Color = Color.Blue, .Parent = panel})
        panel.Colors.Add(New ColorWithAlpha With {.Color = Color.Lime, .Parent = panel})
        Using bmp As New Bitmap(60, 40)
            panel.DrawToBitmap(bmp, New Rectangle(0, 0, 60, 40))
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(30, 0).ToArgb())
            Dim left As Color = bmp.GetPixel(3, 20), right As Color = bmp.GetPixel(56, 20)
            Assert.True(left.B > 200 AndAlso left.G < 50, left.ToString())
            Assert.True(right.G > 200 AndAlso right.B < 50, right.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub PropertyGridEx_ShowsItsItemsAsTheGridSeesThem()
        Dim grid As New PropertyGridEx With {.ShowCustomProperties = True}
        grid.Item.Add("Password", "secret", False, "Settings", "", True)
        grid.Item(0).IsPassword = True
        grid.Item.Add("Command", "SELECT 1", False, "Settings", "", True)
        grid.Item(1).CustomEditor = New System.ComponentModel.Design.MultilineStringEditor
        grid.Item.Add("Folder", "/tmp", False, "Settings", "", True)
        grid.Item(2).UseFolderBrowser = True
        grid.Item.Add("File", "a.txt", False, "Settings", "", True)
        grid.Item(3).UseFileNameBrowser = True
        grid.Refresh()

        Dim props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(grid.SelectedObject)
        Assert.Equal(4, props.Count)
        Assert.True(CType(props("Password").Attributes(GetType(PasswordPropertyTextAttribute)), PasswordPropertyTextAttribute).Password)
        Assert.False(CType(props("Command").Attributes(GetType(PasswordPropertyTextAttribute)), PasswordPropertyTextAttribute).Password)
        Assert.IsType(Of System.ComponentModel.Design.MultilineStringEditor)(props("Command").GetEditor(GetType(UITypeEditor)))
        Assert.IsType(Of System.Windows.Forms.Design.FolderNameEditor)(props("Folder").GetEditor(GetType(UITypeEditor)))
        Assert.IsType(Of System.Windows.Forms.Design.FileNameEditor)(props("File").GetEditor(GetType(UITypeEditor)))
        Assert.Equal("Settings", props("File").Category)

        props("Command").SetValue(grid.SelectedObject, "SELECT 2")
        Assert.Equal("SELECT 2", grid.Item(1).Value)
        Assert.NotSame(grid.DocCommentTitle, grid.DocCommentDescription)
        Assert.NotNull(grid.ToolStrip)
    End Sub
End Class
