Imports System.Text
Imports Lordelix.Forms

''' <summary>
''' Shows a DateFilterSetup on a form and writes each range that its DateRangeChanged reports, and
''' sends a datagram from one EasyUDP to another on 127.0.0.1, writing what DataArrival received.
''' </summary>
Module Example
    Private WithEvents Filter As New DateFilterSetup
    Private WithEvents Receiver As New EasyUDP With {.LocalPort = 47002}
    Private ReadOnly Sender As New EasyUDP With {.LocalPort = 47001, .RemoteAddress = "127.0.0.1", .RemotePort = 47002}

    Sub Main()
        Dim window As New Form With {.Text = "Lordelix.Forms example", .ClientSize = Filter.Size}
        window.Controls.Add(Filter)
        Receiver.Start()
        Sender.Start()
        AddHandler window.Shown, Sub()
                                     Filter.DateSelectionMode = EDateSelectionMode.LastWeek
                                     Sender.SendMessage(Encoding.UTF8.GetBytes("Hello from EasyUDP"))
                                 End Sub
        Application.Run(window)
        Sender.Stop()
        Receiver.Stop()
    End Sub

    Private Sub Filter_DateRangeChanged(ByVal sender As Object, ByVal e As DateRangeChangedEventArgs) Handles Filter.DateRangeChanged
        Console.WriteLine("Date range: " & e.StartDate.ToString("yyyy-MM-dd") & " up to " & e.EndDate.ToString("yyyy-MM-dd"))
    End Sub

    Private Sub Receiver_DataArrival() Handles Receiver.DataArrival
        Console.WriteLine("Received " & Receiver.BytesReceived & " bytes: " & Encoding.UTF8.GetString(Receiver.Message))
    End Sub
End Module
