Imports System.Collections.Generic
Imports System.Linq
Imports System.Collections

Namespace DRALAVIA
''' <summary>
''' Sweep points sorted by frequency, one per frequency holding the largest amplitude seen there,
''' with a running maximum and minimum of every amplitude added.
''' </summary>
Public Class colSweepDataPoints
    Implements IEnumerable

    ''' <summary>
    ''' -1000 and 1000 mean nothing has been added yet; Clear restores them.
    ''' </summary>
    Private _MaxAmp As Single = -1000.0F
    Private _MinAmp As Single = 1000
    Private mcol As SortedDictionary(Of Single, clsSweepDataPoint)

    Public Overridable Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return mcol.GetEnumerator
    End Function

    Public ReadOnly Property ToList() As List(Of clsSweepDataPoint)
        Get
            Return mcol.Values.ToList
        End Get
    End Property

    Public ReadOnly Property MaxValue() As Single
        Get
            ' Returns 0 while the maximum does not exceed the minimum: when empty (-1000 <= 1000)
            ' or when every amplitude added was equal.
            If _MaxAmp <= _MinAmp Then
                Return 0
            End If
            Return _MaxAmp
        End Get
    End Property

    Public ReadOnly Property MinValue() As Single
        Get
            ' Returns -100 whenever the minimum is zero or above, including when empty (1000).
            If _MinAmp >= 0 Then
                Return -100
            End If
            Return _MinAmp
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return mcol.Count
        End Get
    End Property

    Public Sub Clear()
        mcol.Clear()
        _MaxAmp = -1000.0F
        _MinAmp = 1000
    End Sub

    Public Sub Add(Freq As Single, Amplitude As Single)

        If mcol.ContainsKey(Freq) Then
            If Amplitude > mcol(Freq).Amplitude Then
                mcol(Freq).Amplitude = Amplitude
            End If
        Else
            mcol.Add(Freq, New clsSweepDataPoint(Freq, Amplitude))
        End If
        ' Every amplitude moves the range, even one not kept: adding (100, -50) then (100, -80)
        ' stores -50 but sets the minimum to -80.
        If Amplitude > _MaxAmp Then _MaxAmp = Amplitude
        If Amplitude < _MinAmp Then _MinAmp = Amplitude

    End Sub

    Public Sub Add(DataPoint As clsSweepDataPoint)

        ' A zero frequency is ignored, in this overload only.
        If DataPoint.Frequency = 0 Then
            Return
        End If
        If mcol.ContainsKey(DataPoint.Frequency) Then
            If DataPoint.Amplitude > mcol(DataPoint.Frequency).Amplitude Then
                mcol(DataPoint.Frequency).Amplitude = DataPoint.Amplitude
            End If
        Else
            ' Stores a new point built from the values, not the caller's instance.
            mcol.Add(DataPoint.Frequency, New clsSweepDataPoint(DataPoint.Frequency, DataPoint.Amplitude))
        End If
        If DataPoint.Amplitude > _MaxAmp Then _MaxAmp = DataPoint.Amplitude
        If DataPoint.Amplitude < _MinAmp Then _MinAmp = DataPoint.Amplitude

    End Sub

    Public Sub New()
        mcol = New SortedDictionary(Of Single, clsSweepDataPoint)
    End Sub

End Class
End Namespace
