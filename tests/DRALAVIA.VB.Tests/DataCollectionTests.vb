Imports System.IO
Imports DRALAVIA

Public Class DataCollectionTests

    <Fact>
    Public Sub TVDataFileRoundTripKeepsTheStations()
        Dim stations As New colFCCData
        stations.Add_Base_Entry("Denver", 39.75, -104.99, "2024-05-01")
        Dim fileName = Path.GetTempFileName()
        Try
            stations.Write_Data(fileName)
            Dim read = colFCCData.Read_TV_Data(fileName)
            Assert.Equal(1, read.Count)
            Assert.Equal("Denver", read(1).City)
            Assert.Equal(-104.99, read(1).Longitude)
        Finally
            File.Delete(fileName)
        End Try
        Assert.Null(colFCCData.Read_TV_Data(fileName))
    End Sub

    <Fact>
    Public Sub SweepPointsKeepTheStrongestReadingAndTheirRange()
        Dim points As New colSweepDataPoints
        Assert.Equal(0, points.MaxValue)
        Assert.Equal(-100, points.MinValue)
        points.Add(470.0F, -80.0F)
        points.Add(New clsSweepDataPoint(470.0F, -60.0F))
        points.Add(New clsSweepDataPoint(0.0F, -10.0F))
        points.Add(471.0F, -90.0F)
        Assert.Equal(2, points.Count)
        Assert.Equal(-60.0F, points.ToList(0).Amplitude)
        Assert.Equal(-60.0F, points.MaxValue)
        Assert.Equal(-90.0F, points.MinValue)
    End Sub

End Class
