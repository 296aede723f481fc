Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Windows.Forms
Imports DRALAVIA

Public Class DataCollectionTests

    <Fact>
    Public Sub TVDataFileRoundTripKeepsTheStations()
        Dim stations As New colFCCData
        stations.Add_Base_Entry("Denver", 39.75, -104.99, "2024-05-01")
        ' A station added after a removal takes a key that is still free.
        stations.Add(New clsFCCData With {.City = "Aurora"})
        stations.Add(New clsFCCData With {.City = "Boulder"})
        ' Remove(2) takes out one of the three entries, so adding Golden brings the count back to
        ' the three asserted after the round trip.
        stations.Remove(2)
        stations.Add(New clsFCCData With {.City = "Golden"})
        ' GetTempFileName creates an empty file, and the Finally block deletes it even when an
        ' assertion fails.
        Dim fileName = Path.GetTempFileName()
        Try
            stations.Write_Data(fileName)
            Dim read = colFCCData.Read_TV_Data(fileName)
            Assert.Equal(3, read.Count)
            ' The base entry is stored under the key "Base", not under its city name.
            Assert.Equal("Denver", read("Base").City)
            Assert.Equal(-104.99, read("Base").Longitude)

            ' A file holding any other type is refused with a message, and no station is read.
            Using fs As New FileStream(fileName, FileMode.Create)
                ' The file now holds a serialized ArrayList with a Uri in it, which is not a
                ' station collection.
                Call New BinaryFormatter().Serialize(fs, New ArrayList From {New Uri("http://example.org/")})
            End Using
            Dim messages As New List(Of String)
            ' Read_TV_Data shows a modal message box, which would block the test. While that box's
            ' message loop is idle, this handler records each visible modal form's title and
            ' closes it by setting DialogResult.
            Dim answer As EventHandler = Sub(s, e)
                                             For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                                                 messages.Add(box.Text)
                                                 box.DialogResult = DialogResult.OK
                                             Next
                                         End Sub
            AddHandler Application.Idle, answer
            ' A file with the wrong content gives an empty collection, not Nothing.
            Assert.Equal(0, colFCCData.Read_TV_Data(fileName).Count)
            ' The handler is removed here so no later dialog in the test run is closed by it.
            RemoveHandler Application.Idle, answer
            Assert.Single(messages)
        Finally
            File.Delete(fileName)
        End Try
        ' Once the file is deleted, reading it returns Nothing, unlike the empty collection
        ' returned for a file of the wrong type.
        Assert.Null(colFCCData.Read_TV_Data(fileName))
    End Sub

    <Fact>
    Public Sub AMissingStationIsNothing()
        Dim stations As New colFCCData
        ' Looking up an unknown key returns Nothing instead of throwing.
        Assert.Null(stations("XYZ"))
    End Sub

    <Fact>
    Public Sub SweepPointsKeepTheStrongestReadingAndTheirRange()
        Dim points As New colSweepDataPoints
        ' An empty collection reports 0 as its maximum and -100 as its minimum.
        Assert.Equal(0, points.MaxValue)
        Assert.Equal(-100, points.MinValue)
        points.Add(470.0F, -80.0F)
        ' At 470 the reading of -60 replaces -80 because it is stronger, so -80 no longer counts
        ' toward the range.
        points.Add(New clsSweepDataPoint(470.0F, -60.0F))
        ' A point at frequency 0 is not kept, since the count stays 2 (470 and 471), and its -10
        ' never becomes the maximum.
        points.Add(New clsSweepDataPoint(0.0F, -10.0F))
        points.Add(471.0F, -90.0F)
        Assert.Equal(2, points.Count)
        Assert.Equal(-60.0F, points.ToList(0).Amplitude)
        Assert.Equal(-60.0F, points.MaxValue)
        Assert.Equal(-90.0F, points.MinValue)
    End Sub

    <Fact>
    Public Sub ASecondReadingIsComparedWithItsOwnPoint()
        Dim points As New colSweepDataPoints
        points.Add(600.0F, -30.0F)
        ' Each new reading is compared with the point at its own frequency: -60 and then -50 at
        ' 500, never the 600 point.
        points.Add(500.0F, -60.0F)
        points.Add(500.0F, -50.0F)
        ' ToList(0) is the 500 point even though 600 was added first.
        Assert.Equal(-50.0F, points.ToList(0).Amplitude)
        ' The object overload follows the same keep-the-stronger rule as the two-float overload.
        points.Add(New clsSweepDataPoint(500.0F, -40.0F))
        Assert.Equal(-40.0F, points.ToList(0).Amplitude)
    End Sub

    <Fact>
    Public Sub ClearForgetsTheRange()
        Dim points As New colSweepDataPoints
        points.Add(500.0F, -60.0F)
        points.Add(600.0F, -30.0F)
        ' Clear resets MaxValue and MinValue to the empty defaults as well as removing the points.
        points.Clear()
        Assert.Equal(0, points.MaxValue)
        Assert.Equal(-100, points.MinValue)
    End Sub

End Class
