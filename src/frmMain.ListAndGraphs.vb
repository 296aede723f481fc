' Renders the VHF and UHF interference graphs and handles the mouse on them, plus a list-view
' command that deletes checked RF systems. Graph_Display paints off-screen bitmaps in layers:
' active zones, DTV blocks, channel edges, analog carriers, RF systems, IMD hits and a sweep
' trace. It then swaps the bitmaps into the picture boxes. Mouse handlers turn pixel X into
' frequency with the same scale as the drawing transform. A plain left drag stores its press
' position in gsglPositionX and zooms on release. A modifier click sets blnNoZoom, so the drag
' edits the txtFreq/txtEndFreq range instead, and mouse-up clears the flag and redraws.
Namespace DRALAVIA
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Graph_Display draws into both boxes. The VHF box takes items below 300 and the UHF box takes
    ''' the rest, each clipped to its own Start/End settings.
    ''' </summary>
    Friend WithEvents pbVHFGraph As System.Windows.Forms.PictureBox
    Friend WithEvents pbUHFGraph As System.Windows.Forms.PictureBox
    Friend WithEvents sbPanel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbPanel2 As System.Windows.Forms.ToolStripStatusLabel

#Region "Listview"

    ''' <summary>
    ''' Each checked row's Tag holds the key of its RFSystems entry. Rows are only read here, not
    ''' removed, so looping over lvListView.Items while deleting from RFSystems is fine, and
    ''' Listview_Update rebuilds the rows afterwards.
    ''' </summary>
    Private Sub cmsiLVClearSelected_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiLVClearSelected.Click
        For Each itm As ListViewItem In lvListView.Items
            If itm.Checked Then
                RFSystems.Remove(RFSystems.Item(itm.Tag.ToString))
            End If
        Next
        Listview_Update()

    End Sub

#End Region

#Region "Graphs"

    ''' <summary>
    ''' Pixel X of the last plain left press on either graph. Mouse-move uses it to show the zoom
    ''' span, and mouse-up uses it as the other edge of the zoom.
    ''' </summary>
    Private gsglPositionX As Single
    ''' <summary>
    ''' Set by a modifier click so the next drag edits the frequency range fields rather than
    ''' zooming. Mouse-up always clears it.
    ''' </summary>
    Private blnNoZoom As Boolean

    ''' <summary>
    ''' When gblnGraphIMD is off, nothing is redrawn and the boxes keep their previous images.
    ''' Layers are painted in a fixed order, so later ones (IMD hits, sweep) cover earlier ones
    ''' (zones, DTV).
    ''' </summary>
    Public Sub Graph_Display()
        ' This routine displays all the graphs visible on the screen.


        ' ***** setup bitmaps, graphics objects, fonts, etc

        If Setting.gblnGraphIMD = False Then Exit Sub


        Dim bmVHFGraphTemp As Bitmap, bmUHFGraphTemp As Bitmap

        Dim d1, sc As Graphics

        Dim Max As Integer
        ' The vertical scale is the largest IMD3 hit count. An IMD3 bar with that many hits
        ' reaches the top of the graph, and other layers draw full-height lines of length Max.
        Max = colIMD3hits.MaxHits
        Dim mx As New Drawing2D.Matrix
        Dim mx2 As New Drawing2D.Matrix
        Dim Pen As Pen
        Dim ActiveCh As SolidBrush
        Dim FreqLine As Rectangle

        Dim pic As colNTSC
        Dim pc As clsNTSC
        Dim psys As clsSystem
        Dim pDTV As clsDTV
        Dim Active_Zone As Active_Zone


        FreqLine = Nothing

        ' Create Bitmap objects the same size as visible graph area
        Using gVHF As Graphics = pbVHFGraph.CreateGraphics()
            ' Each Graphics is used only to give the bitmap a matching resolution and is disposed
            ' at once. Drawing goes through the FromImage objects created below.
            bmVHFGraphTemp = New Bitmap(pbVHFGraph.Width, pbVHFGraph.Height, gVHF)
        End Using
        Using gUHF As Graphics = pbUHFGraph.CreateGraphics()
            bmUHFGraphTemp = New Bitmap(pbUHFGraph.Width, pbUHFGraph.Height, gUHF)
        End Using

        Pen = New Pen(Setting.Freq_Color, 0.0)
        ActiveCh = New SolidBrush(Setting.Active_Color)

        ' Create Graphics objects from the bitmaps
        sc = Graphics.FromImage(bmVHFGraphTemp)
        d1 = Graphics.FromImage(bmUHFGraphTemp)


        ' World units are MHz across and hits up. With the UHF box 402 pixels wide and a 100 MHz
        ' range, X scales by 400/100 = 4 pixels per MHz. The 2-pixel margin matches the
        ' pixel-to-frequency formula in the mouse handlers.
        mx.Scale((pbUHFGraph.Width - 2) / Setting.UHFGraphRange, (pbUHFGraph.Height - 2) / Max)
        mx2.Scale((pbVHFGraph.Width - 2) / Setting.VHFGraphRange, (pbVHFGraph.Height - 2) / Max)

        ' ***** Clear the graph screen so we can draw it again.
        d1.Clear(Setting.Graph_Background_Color)
        pbUHFGraph.Refresh()

        d1.Transform = mx
        ' TranslateTransform prepends to the scale, so a point is shifted before scaling.
        ' Frequency UHFGraphStart lands at pixel 0, y = 0 lands at the bottom (Max times the
        ' vertical scale) and y = -Max lands at the top, which is why lines run from 0 to -Max.
        d1.TranslateTransform(-Setting.UHFGraphStart, Max)

        sc.Clear(Setting.Graph_Background_Color)
        pbVHFGraph.Refresh()

        sc.Transform = mx2
        sc.TranslateTransform(-Setting.VHFGraphStart, Max)

        ' Active areas will be drawn first so they are at the bottom of the graph        
        ' Draw Active Zones        

        If Setting.gblnGraphWarningLines Then
            ' Zones are filled as full-height rectangles from y = -Max downward, with width
            ' EndFreq - StartFreq. The isVHF flag, not the frequency, picks the graph.
            ActiveCh.Color = Setting.Active_Color
            For Each z As Active_Zone In colNTSC.Active_Zones
                Active_Zone = z
                If Active_Zone.isVHF = True Then
                    sc.FillRectangle(ActiveCh, Active_Zone.StartFreq, -Max, Active_Zone.EndFreq - Active_Zone.StartFreq, Max)
                Else
                    d1.FillRectangle(ActiveCh, Active_Zone.StartFreq, -Max, Active_Zone.EndFreq - Active_Zone.StartFreq, Max)
                End If
            Next
        End If

        ' ***** draw DTV
        If Setting.gblnGraphDTV = True Then
            ActiveCh.Color = Setting.DTV_Color
            If DTV.Count > 0 Then
                For Each pDTV In DTV


                    ' A DTV block goes to the VHF graph only when both bounds are under 300. A
                    ' block straddling 300 is drawn on the UHF graph.
                    If pDTV.lowbound < 300 And pDTV.highbound < 300 Then
                        sc.FillRectangle(ActiveCh, pDTV.lowbound, -Max, pDTV.highbound - pDTV.lowbound, Max)
                    Else
                        d1.FillRectangle(ActiveCh, pDTV.lowbound, -Max, pDTV.highbound - pDTV.lowbound, Max)
                    End If


                Next

            End If
        End If

        'Draw TV Channel Break Lines
        If Setting.gblnGraphTVChLines Then
            ' Pen is shared by every layer, so each layer sets its colour before drawing. Each
            ' channel gets two full-height lines, at its low and high edges.
            pen.Color = Setting.TV_Ch_Color

            pic = New colNTSC(Setting.AnalogBroadcastType)

            pic = colNTSC.Get_All_Channels
            For Each pc In pic

                If pc.HighBound < 300 And pc.LowBound < 300 Then
                    sc.DrawLine(Pen, pc.LowBound, 0, pc.LowBound, -Max)
                    sc.DrawLine(Pen, pc.HighBound, 0, pc.HighBound, -Max)
                Else

                    d1.DrawLine(Pen, pc.LowBound, 0, pc.LowBound, -Max)
                    d1.DrawLine(Pen, pc.HighBound, 0, pc.HighBound, -Max)
                End If

            Next
        End If


        ' ***** draw NTSC
        If Setting.gblnGraphNTSC Then
            Pen.Color = Setting.NTSC_Color
            If NTSC.Count > 0 Then
                For Each pc In NTSC
                    ' Channels above 13 are drawn on the UHF graph. Picture, colour (only when
                    ' gblnTestColor is on) and sound carriers are each drawn only strictly inside
                    ' the graph's Start/End, so a carrier exactly on an edge is skipped.
                    If pc.Channel > 13 Then
                        If pc.Picture > Setting.UHFGraphStart And pc.Picture < Setting.UHFGraphEnd Then d1.DrawLine(Pen, pc.Picture, 0, pc.Picture, -Max)
                        If Setting.gblnTestColor Then
                            If pc.Color > Setting.UHFGraphStart And pc.Color < Setting.UHFGraphEnd Then d1.DrawLine(Pen, pc.Color, 0, pc.Color, -Max)
                        End If
                        If pc.Sound > Setting.UHFGraphStart And pc.Sound < Setting.UHFGraphEnd Then d1.DrawLine(Pen, pc.Sound, 0, pc.Sound, -Max)
                    Else
                        If pc.Picture > Setting.VHFGraphStart And pc.Picture < Setting.VHFGraphEnd Then sc.DrawLine(Pen, pc.Picture, 0, pc.Picture, -Max)
                        If Setting.gblnTestColor Then
                            If pc.Color > Setting.VHFGraphStart And pc.Color < Setting.VHFGraphEnd Then sc.DrawLine(Pen, pc.Color, 0, pc.Color, -Max)
                        End If
                        If pc.Sound > Setting.VHFGraphStart And pc.Sound < Setting.VHFGraphEnd Then sc.DrawLine(Pen, pc.Sound, 0, pc.Sound, -Max)
                    End If
                Next
            End If
        End If


        If Not RFSystems.Count = 0 Then
            For Each psys In RFSystems
                ' A system at exactly 300 falls to the VHF branch. Candidate systems are drawn
                ' only when gblnGraphCandidate is on, in their own colour; all others use
                ' Freq_Color.
                If psys.Freq > 300 Then
                    If psys.Freq >= Setting.UHFGraphStart And psys.Freq <= Setting.UHFGraphEnd Then
                        If psys.Candidate Then
                            If Setting.gblnGraphCandidate Then
                                Pen.Color = Setting.Candidate_Color
                                d1.DrawLine(Pen, psys.Freq, 0, psys.Freq, -Max)
                            End If

                        Else
                            Pen.Color = Setting.Freq_Color
                            d1.DrawLine(Pen, psys.Freq, 0, psys.Freq, -Max)
                        End If
                    End If
                ElseIf psys.Freq >= Setting.VHFGraphStart And psys.Freq <= Setting.VHFGraphEnd Then

                    If psys.Candidate Then
                        If Setting.gblnGraphCandidate Then
                            Pen.Color = Setting.Candidate_Color
                            sc.DrawLine(Pen, psys.Freq, 0, psys.Freq, -Max)
                        End If

                    Else
                        Pen.Color = Setting.Freq_Color
                        sc.DrawLine(Pen, psys.Freq, 0, psys.Freq, -Max)
                    End If

                End If
            Next
        End If


        If Setting.gblnGraphIMD5 Then
            If Not colIMD5hits.Count = 0 Then
                Pen.Color = Setting.IMD5_Color
                ' IMD5 is drawn first and IMD3 last, so where hits share a frequency the IMD3 bar
                ' lies on top.
                Graph_DrawIMDxHits(colIMD5hits, Pen, d1, sc)

            End If
        End If


        If Setting.gblnGraphIMD3tx3 Then
            If Not colIMD3tx3hits.Count = 0 Then
                Pen.Color = Setting.IMD3tx3_Color
                Graph_DrawIMDxHits(colIMD3tx3hits, Pen, d1, sc)
            End If
        End If


        If Setting.gblnGraphIMD3 Then
            If Not colIMD3hits.Count = 0 Then
                Pen.Color = Setting.IMD3_Color
                Graph_DrawIMDxHits(colIMD3hits, Pen, d1, sc)
            End If
        End If

        If colSweepData.Count > 0 Then
            Pen.Color = Color.Black
            ' The amplitude Y becomes (Amplitude - MinValue) / (MinValue - MaxValue) * Max. The
            ' minimum sits at 0 (bottom) and the maximum at -Max (top). With Min -90, Max -30 and
            ' amplitude -60, this gives (30 / -60) * Max = -0.5 * Max, halfway up.
            Dim range As Single = (colSweepData.MinValue - colSweepData.MaxValue)
            Dim scalar As Single = colSweepData.MinValue / range

            Dim maxb As Single = -((colSweepData.MaxValue / range) - scalar) * Max

            Dim minb As Single = -((colSweepData.MinValue / range) - scalar) * Max
            Dim pointPrevious As PointF

            Dim Deploy As Boolean = True
            Dim line As Boolean = False
            For Each p As clsSweepDataPoint In colSweepData.ToList
                ' Deploy is True only for the first point. That point starts from itself, so the
                ' first segment has zero length.
                If Deploy Then
                    pointPrevious.X = p.Frequency
                    pointPrevious.Y = ((p.Amplitude / range) - scalar) * Max

                End If

                ' Points inside the VHF range are joined on the VHF graph. Every other point is
                ' joined on the UHF graph and relies on clipping there. Each segment starts at the
                ' previous point, whichever graph that point belonged to.
                If p.Frequency >= Setting.VHFGraphStart And p.Frequency <= Setting.VHFGraphEnd Then

                    sc.DrawLine(Pen, pointPrevious.X, pointPrevious.Y, p.Frequency, ((p.Amplitude / range) - scalar) * Max)
                    line = True
                    Deploy = False
                Else
                    If Deploy And line Then
                        pointPrevious.X = p.Frequency
                        pointPrevious.Y = ((p.Amplitude / range) - scalar) * Max

                    End If
                    d1.DrawLine(Pen, pointPrevious.X, pointPrevious.Y, p.Frequency, ((p.Amplitude / range) - scalar) * Max)

                    Deploy = False
                End If

                ' The current point becomes the start of the next segment, whether or not a
                ' segment was drawn for it.
                pointPrevious.X = p.Frequency
                pointPrevious.Y = ((p.Amplitude / range) - scalar) * Max
            Next p
        End If

        Graph_Highlight_Freqs()


        ' Drawing goes to off-screen bitmaps first, so each box shows only the finished graph. The
        ' Graphics objects are released after the images are assigned, and the bitmaps stay with
        ' the picture boxes until the next redraw replaces and disposes them.
        Dim oldVHFImage As Image = pbVHFGraph.Image
        Dim oldUHFImage As Image = pbUHFGraph.Image
        pbVHFGraph.Image = bmVHFGraphTemp
        pbUHFGraph.Image = bmUHFGraphTemp
        If oldVHFImage IsNot Nothing Then oldVHFImage.Dispose()
        If oldUHFImage IsNot Nothing Then oldUHFImage.Dispose()

        sc.Dispose()
        d1.Dispose()

        Pen.Dispose()
        ActiveCh.Dispose()


    End Sub

    ''' <summary>
    ''' Bar height equals the hit count, drawn upward from 0. The UHF and VHF ranges are tested
    ''' separately, so a hit lying inside both is drawn on both graphs.
    ''' </summary>
    Private Shared Sub Graph_DrawIMDxHits(ByRef colIMDxHits As _
                colIMDHits, ByRef Pen As System.Drawing.Pen, _
                ByRef picUHF As System.Drawing.Graphics, _
                ByRef picVHF As System.Drawing.Graphics)
        For Each imd As KeyValuePair(Of Single, clsIMDHits) In colIMDxHits
            If colIMDxHits.Item(imd.Key).Freq >= Setting.UHFGraphStart And colIMDxHits.Item(imd.Key).Freq <= Setting.UHFGraphEnd Then
                picUHF.DrawLine(Pen, colIMDxHits.Item(imd.Key).Freq, 0, colIMDxHits.Item(imd.Key).Freq, -colIMDxHits.Item(imd.Key).Hits)
            End If
            If colIMDxHits.Item(imd.Key).Freq >= Setting.VHFGraphStart And colIMDxHits.Item(imd.Key).Freq <= Setting.VHFGraphEnd Then
                picVHF.DrawLine(Pen, colIMDxHits.Item(imd.Key).Freq, 0, colIMDxHits.Item(imd.Key).Freq, -colIMDxHits.Item(imd.Key).Hits)
            End If

        Next imd
    End Sub


    Private Shared Sub Graph_Highlight_Freqs()

    End Sub

    ''' <summary>
    ''' Keys.Shift is &amp;H10000, so integer division gives 1 for Shift, 2 for Control and 4 for
    ''' Alt, or their sum. Any held modifier makes gshort non-zero and so True.
    ''' </summary>
    Private Sub pbVHFGraph_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim gshort As Short = CShort(Control.ModifierKeys \ &H10000)

        If gshort Then
            ' Pixel to frequency is the inverse of the drawing scale. With width 402, range 100
            ' and start 50, X = 200 gives 200 * 100 / 400 + 50 = 100.000.
            If e.Button = Windows.Forms.MouseButtons.Left Then txtFreq.Text = Format((e.X * Setting.VHFGraphRange / (pbVHFGraph.Width - 2) + Setting.VHFGraphStart), "###.000")
            txtFreq.Focus()
            ' The flag is set for any button held with a modifier, so the following mouse-up only
            ' redraws and never zooms.
            Me.blnNoZoom = True
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            gsglPositionX = e.X
        End If
    End Sub

    Private Sub pbvHFGraph_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim sglP, sglP2 As Single

        ' sglP is the frequency under the cursor and sglP2 the frequency at the stored press
        ' position, both on the VHF scale.
        sglP = e.X * Setting.VHFGraphRange / (pbVHFGraph.Width - 2) + Setting.VHFGraphStart
        sglP2 = gsglPositionX * Setting.VHFGraphRange / (pbVHFGraph.Width - 2) + Setting.VHFGraphStart

        Dim channel As String = basCalculations.Channel(sglP)
        ToolTip1.SetToolTip(pbVHFGraph, getToolTipTextforGraph(e.X, _
                                                Setting.VHFGraphRange, pbVHFGraph.Width, _
                                                Setting.VHFGraphStart))


        ' A channel of "-1" means the cursor is over no channel, so the channel menu entries are
        ' hidden. On the VHF graph, channel "37" hides them too, whatever the broadcast type.
        If channel = "-1" Then
            sbPanel2.Text = "Marker Freq: " & Format((sglP), "000.000")
            cmsiSetAsNTSC.Visible = False
            cmsiSetAsDTV.Visible = False
            cmsiSetAsNTSC.Visible = False
            cmsiSeparator.Visible = False
        Else
            sbPanel2.Text = "Marker Freq: " & Format((sglP), "000.000") & " (ch " & _
                                channel & ")"

            If channel = "37" Then
                cmsiSetAsNTSC.Visible = False
                cmsiSetAsDTV.Visible = False
                cmsiSetAsNTSC.Visible = False
                cmsiSeparator.Visible = False

            Else
                cmsiSetAsNTSC.Visible = True
                cmsiSetAsDTV.Visible = True
                cmsiSetAsNTSC.Visible = True
                cmsiSeparator.Visible = True

                ' The checks show whether the channel under the cursor is already in the DTV or
                ' NTSC list, so the menu toggles from the current state.
                If DTV.Channel_Exists(channel) Then
                    cmsiSetAsDTV.Checked = True
                Else
                    cmsiSetAsDTV.Checked = False
                End If
                If NTSC.Channel_Exists(channel) Then
                    cmsiSetAsNTSC.Checked = True
                Else
                    cmsiSetAsNTSC.Checked = False
                End If

            End If
        End If
        ' The context menu reads the channel from this Tag, so it reflects the last position the
        ' mouse moved over.
        GraphContextMenuStrip.Tag = channel


        '          Dis. Sweep line average amplitude
        '          Do the amplitude level for the relative frequency
        If colSweepData.Count > 0 Then
            Dim dblAmplitude As Single = getSweepAmplitudeAverage(e.X, _
                Setting.VHFGraphRange, pbVHFGraph.Width, _
                Setting.VHFGraphStart)
            ' An average of exactly 0 is indistinguishable from "no sweep points near the cursor",
            ' so no level is shown in either case.
            If dblAmplitude <> 0.0# Then
                sbPanel2.Text &= "  " & Format(dblAmplitude, "#0.#") & "db"
            End If
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If blnNoZoom Then
                ' In range mode, a cursor above the start frequency moves the end. Otherwise the
                ' cursor replaces the start. CDbl fails if txtFreq does not hold a number.
                If CDbl(txtFreq.Text) - sglP < 0 Then
                    txtEndFreq.Text = Format((sglP), "###.000")
                Else
                    txtFreq.Text = Format((sglP), "###.000")
                End If
                optFreqRange.Checked = True

                sbPanel1.Text = "Range - Start " & Format(Convert.ToDouble(txtFreq.Text, System.Globalization.CultureInfo.CurrentCulture), "###.000") & "   End " & Format((sglP), "###.000") & "   Span " & Format(-(CDbl(txtFreq.Text) - sglP), "###.000")
                txtEndFreq.Text = Format((sglP), "###.000")
                txtEndFreq.Focus()
            Else

                ' Zoom mode only previews the span here. The settings change on mouse-up.
                sbPanel1.Text = "Zoom - Start " & Format((sglP2), "###.000") & "   End " & Format((sglP), "###.000") & "   Span " & Format(-(sglP2 - sglP), "###.000")
            End If

        End If

    End Sub

    Private Sub pbVHFGraph_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim sglNewPosX, sglP As Single
        ' sglP is computed before VHFGraphStart is changed below, so the release frequency uses
        ' the scale in force during the drag.
        sglP = e.X * Setting.VHFGraphRange / (pbVHFGraph.Width - 2) + Setting.VHFGraphStart

        If Me.blnNoZoom Then
            Me.blnNoZoom = False

            Graph_Display()
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Negative means the drag went right and positive means left. A zero-length click
            ' leaves Start and End unchanged but still redraws. With start 50, range 100 and width
            ' 402, a press at X = 100 and release at X = 300 gives Start 75 and End 125.
            sglNewPosX = gsglPositionX - e.X
            If sglNewPosX < 0 Then
                Setting.VHFGraphStart = gsglPositionX * Setting.VHFGraphRange / (pbVHFGraph.Width - 2) + Setting.VHFGraphStart
                Setting.VHFGraphEnd = (sglP)
            ElseIf sglNewPosX > 0 Then
                ' End is set before Start because this formula still needs the old VHFGraphStart.
                Setting.VHFGraphEnd = gsglPositionX * Setting.VHFGraphRange / (pbVHFGraph.Width - 2) + Setting.VHFGraphStart
                Setting.VHFGraphStart = (sglP)
            End If
            Graph_Display()
        End If
    End Sub

    ''' <summary>
    ''' Same behaviour as the VHF press handler, using the UHF box and UHF range settings.
    ''' </summary>
    Private Sub pbuHFGraph_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim gshort As Short = CShort(Control.ModifierKeys \ &H10000)

        If gshort Then
            If e.Button = Windows.Forms.MouseButtons.Left Then txtFreq.Text = Format((e.X * Setting.UHFGraphRange / (pbUHFGraph.Width - 2) + Setting.UHFGraphStart), "###.000")
            txtFreq.Focus()
            Me.blnNoZoom = True
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            gsglPositionX = e.X
        End If
    End Sub
    ''' <summary>
    ''' Returns the frequencies one pixel either side of X. With X = 200, range 100, width 402 and
    ''' start 50, this gives 99.75 to 100.25.
    ''' </summary>
    Private Shared Sub getFreqWindow(ByVal X As Integer, _
                                    ByVal GraphRange As Single, _
                                    ByVal GraphWidth As Single, _
                                    ByVal GraphStart As Single, _
                                     ByRef sngLowFreq As Single, _
                                     ByRef sngHighFreq As Single)
        Dim screenFreqWindow As Integer = 1
        sngLowFreq = ((X - screenFreqWindow) * GraphRange / _
                     (GraphWidth - 2)) + GraphStart
        sngHighFreq = ((X + screenFreqWindow) * GraphRange / _
                        (GraphWidth - 2)) + GraphStart
    End Sub

    ''' <summary>
    ''' Lists every RF system inside the one-pixel window, sorted by frequency, one per line as
    ''' "System_Text [Zone/Assignment]". It returns an empty string when none match.
    ''' </summary>
    Private Function getToolTipTextforGraph(ByVal X As Integer, _
                                             ByVal GraphRange As Single, _
                                             ByVal GraphWidth As Single, _
                                             ByVal GraphStart As Single) As String


        Dim sngLowFreq, sngHighFreq As Single
        getFreqWindow(X, GraphRange, GraphWidth, GraphStart, sngLowFreq, sngHighFreq)

        Dim Rec As List(Of clsSystem) = RFSystems.ToList.Where( _
                        Function(pred) pred.Freq >= sngLowFreq _
                        And pred.Freq <= sngHighFreq _
                        ).OrderBy(Function(p) p.Freq) _
                        .Select(Function(p) p).ToList
        Dim sb As New System.Text.StringBuilder
        For Each s As clsSystem In Rec
            If sb.Length > 0 Then sb.AppendLine()
            sb.Append( _
                s.System_Text & " [" _
                & s.Zone & "/" _
                & s.Assignment _
                & "]")
        Next
        Return sb.ToString

    End Function

    '          Dis. Sweep line average amplitude
    Private Function getSweepAmplitudeAverage(ByVal X As Integer, _
                                          ByVal GraphRange As Single, _
                                          ByVal GraphWidth As Single, _
                                          ByVal GraphStart As Single) As Single

        Dim sngLowFreq, sngHighFreq As Single
        getFreqWindow(X, GraphRange, GraphWidth, GraphStart, sngLowFreq, sngHighFreq)
        ' Rec is a deferred query over a snapshot list, so each Count and loop below runs the
        ' filter again.
        Dim Rec As IEnumerable(Of clsSweepDataPoint) = _
            colSweepData.ToList.Where(Function(pred) pred.Frequency >= sngLowFreq _
            And pred.Frequency <= sngHighFreq).Select(Function(p) p)

        Dim averageAmplitude As Single
        ' A non-zero Count converts to True. With no points in the window the result stays 0,
        ' which the mouse-move handlers treat as "show nothing".
        If Rec.Count Then
            For Each s As clsSweepDataPoint In Rec
                averageAmplitude += s.Amplitude
            Next
            averageAmplitude /= Rec.Count
        End If
        Return averageAmplitude


    End Function

    Private Sub pbUHFGraph_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


        Dim sglP, sglP2 As Single

        ' UHF counterpart of the VHF marker and drag-start frequencies, using the same
        ' pixel-to-frequency formula.
        sglP = e.X * Setting.UHFGraphRange / (pbUHFGraph.Width - 2) + Setting.UHFGraphStart
        sglP2 = gsglPositionX * Setting.UHFGraphRange / (pbUHFGraph.Width - 2) + Setting.UHFGraphStart

        Dim channel As String = basCalculations.Channel(sglP)
        ToolTip1.SetToolTip(pbUHFGraph, getToolTipTextforGraph(e.X, _
                                                Setting.UHFGraphRange, pbUHFGraph.Width, _
                                                Setting.UHFGraphStart))

        If channel = "-1" Then
            sbPanel2.Text = "Marker Freq: " & Format((sglP), "000.000")
            cmsiSetAsNTSC.Visible = False
            cmsiSetAsDTV.Visible = False
            cmsiSetAsNTSC.Visible = False
            cmsiSeparator.Visible = False
        Else
            sbPanel2.Text = "Marker Freq: " & Format((sglP), "000.000") & " (ch " & _
                                channel & ")"

            ' Unlike the VHF handler, the UHF graph hides the channel menu for "37" only when the
            ' analog broadcast type is NTSC.
            If channel = "37" And _
                Setting.AnalogBroadcastType = clsParameters.Analog_Broadcast_Type.NTSC Then
                cmsiSetAsNTSC.Visible = False
                cmsiSetAsDTV.Visible = False
                cmsiSetAsNTSC.Visible = False
                cmsiSeparator.Visible = False
            Else
                cmsiSetAsNTSC.Visible = True
                cmsiSetAsDTV.Visible = True
                cmsiSetAsNTSC.Visible = True
                cmsiSeparator.Visible = True

                If DTV.Channel_Exists(channel) Then
                    cmsiSetAsDTV.Checked = True
                Else
                    cmsiSetAsDTV.Checked = False
                End If
                If NTSC.Channel_Exists(channel) Then
                    cmsiSetAsNTSC.Checked = True
                Else
                    cmsiSetAsNTSC.Checked = False
                End If

            End If
        End If
        GraphContextMenuStrip.Tag = channel


        '          Dis. Sweep line average amplitude
        '          Do the amplitude level for the relative frequency
        If colSweepData.Count > 0 Then
            Dim dblAmplitude As Single = getSweepAmplitudeAverage(e.X, _
                Setting.UHFGraphRange, pbUHFGraph.Width, _
                Setting.UHFGraphStart)
            If dblAmplitude <> 0.0# Then
                sbPanel2.Text &= "  " & Format(dblAmplitude, "#0.#") & "db"
            End If
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If blnNoZoom Then
                ' Range editing mirrors the VHF handler: the end moves when the cursor is above
                ' txtFreq, otherwise the start moves.
                If CDbl(txtFreq.Text) - sglP < 0 Then
                    txtEndFreq.Text = Format((sglP), "###.000")
                Else
                    txtFreq.Text = Format((sglP), "###.000")
                End If
                optFreqRange.Checked = True

                sbPanel1.Text = "Range - Start " & Format(Convert.ToDouble(txtFreq.Text, System.Globalization.CultureInfo.CurrentCulture), "###.000") & "   End " & Format((sglP), "###.000") & "   Span " & Format(-(CDbl(txtFreq.Text) - sglP), "###.000")
                txtEndFreq.Text = Format((sglP), "###.000")
                txtEndFreq.Focus()
            Else

                sbPanel1.Text = "Zoom - Start " & Format((sglP2), "###.000") & "   End " & Format((sglP), "###.000") & "   Span " & Format(-(sglP2 - sglP), "###.000")
            End If

        End If

    End Sub

    Private Sub pbUHFGraph_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim sglNewPosX, sglP As Single
        ' Computed before UHFGraphStart changes, so both new edges use the scale of the drag.
        sglP = e.X * Setting.UHFGraphRange / (pbUHFGraph.Width - 2) + Setting.UHFGraphStart

        If Me.blnNoZoom Then
            Me.blnNoZoom = False

            Graph_Display()
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            sglNewPosX = gsglPositionX - e.X
            If sglNewPosX < 0 Then
                Setting.UHFGraphStart = gsglPositionX * Setting.UHFGraphRange / (pbUHFGraph.Width - 2) + Setting.UHFGraphStart
                Setting.UHFGraphEnd = (sglP)
            ElseIf sglNewPosX > 0 Then
                ' End comes first because it is derived from the current UHFGraphStart, which the
                ' next line overwrites.
                Setting.UHFGraphEnd = gsglPositionX * Setting.UHFGraphRange / (pbUHFGraph.Width - 2) + Setting.UHFGraphStart
                Setting.UHFGraphStart = (sglP)
            End If
            Graph_Display()
        End If
    End Sub

#End Region

End Class
End Namespace
