Imports System.Drawing.Printing

Partial Public Class CommonGraphics


#Region " Overlay "
    ''' <summary>
    ''' Private method to handle drawing of what channels to show
    ''' </summary>
    Private Shared Sub drawOverlayOrder(ByVal channelName As String, ByVal bw As System.ComponentModel.BackgroundWorker, ByVal g As System.Drawing.Graphics, _
                                        ByVal leftMargin As Integer, _
                                        ByVal resolution As Single, ByRef channelZero As Single, ByVal channelOffset As Single, ByVal channelWidth As Integer, _
                                        ByVal aScale As Single, ByVal sScale As Single)
        ' channelZero is ByRef: each drawn channel moves it down for the caller's next call. A
        ' channel whose condition fails leaves it unchanged, so hidden channels take no vertical
        ' space.
        Dim f As System.Drawing.Font = My.Settings.FontGraph ' font to use
        Dim brush As System.Drawing.Brush = System.Drawing.Brushes.Black ' drawing brush

        ' This next bit makes it so that the display is right to left rather than the default left to right
        Using sf As New StringFormat
            ' With Far alignment the x passed is the right end of the text, so channel labels end
            ' at leftMargin and sit in the margin.
            sf.Alignment = StringAlignment.Far

            ' if it's the acoustic 1 or 2 channels
            If channelName = "Acoustic #1" And My.Settings.WFShowAcoustic = True And Convert.ToBoolean(summary("AirOff")) = False Then

                If bw IsNot Nothing Then
                    ' The worker must have WorkerReportsProgress enabled; bw is Nothing when
                    ' drawing outside a background worker.
                    bw.ReportProgress(1) ' to cause a screen refresh if needed
                End If

                ' Subtracting the text height puts the label just above the channel's zero line.
                g.DrawString("A", f, brush, leftMargin, channelZero - g.MeasureString("A", f).Height, sf) ' show what channel it is

                ' The last argument is the channel index, the same one passed to drawChannel for
                ' this channel.
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, aScale, 0) ' show amp axis

                ' Both branches draw the same two traces; only the last drawChannel argument
                ' differs, taken from the AWeighted flag.
                If Convert.ToBoolean(summary("AWeighted")) = False Then
                    ' draw amplitude for channel 1 wave file
                    drawChannel(g, wave, 0, aScale, channelZero, channelWidth, channelOffset, _
                                My.Settings.WFColorAcoustic, summary("APointer"), leftMargin, False)
                    ' add the second wave file from the Event Browser comparison
                    secondWave = True
                    ' secondWave is set between the two drawChannel calls and stays True until it
                    ' is reset after the Using block.
                    drawChannel(g, analysis, 0, aScale, channelZero, channelWidth, channelOffset, _
                                My.Settings.CompareColorAcoustic, compareSummary("APointer"), leftMargin, False)
                Else
                    drawChannel(g, wave, 0, aScale, channelZero, channelWidth, channelOffset, _
                                My.Settings.WFColorAcoustic, summary("APointer"), leftMargin, True)
                    secondWave = True
                    drawChannel(g, analysis, 0, aScale, channelZero, channelWidth, channelOffset, _
                                My.Settings.CompareColorAcoustic, compareSummary("APointer"), leftMargin, True)
                End If
                
                ' set new zero position
                channelZero += 2 * channelOffset

            ElseIf channelName = "Radial #1" And _
                My.Settings.WFShowRadial = True Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1) ' to cause a screen refresh if needed
                End If

                g.DrawString("R", f, brush, leftMargin, channelZero - g.MeasureString("R", f).Height, sf) ' show what channel it is

                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, sScale, 1) ' show amp axis

                ' draw amplitude for channel 1 wave file
                drawChannel(g, wave, 1, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorRadial, summary("RPointer"), leftMargin, False)
                ' add the second wave file from the Event Browser comparison
                secondWave = True
                drawChannel(g, analysis, 1, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorRadial, compareSummary("RPointer"), leftMargin, False)

                ' set new zero position
                channelZero += 2 * channelOffset
                
            ElseIf channelName = "Vertical #1" And _
                My.Settings.WFShowVertical = True Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1) ' to cause a screen refresh if needed
                End If

                g.DrawString("V", f, brush, leftMargin, channelZero - g.MeasureString("V", f).Height, sf) ' show what channel it is

                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, sScale, 2) ' show amp axis

                ' draw amplitude for channel 1 wave file
                drawChannel(g, wave, 2, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVertical, summary("VPointer"), leftMargin, False)
                ' add the second wave file from the Event Browser comparison
                secondWave = True
                drawChannel(g, analysis, 2, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorVertical, compareSummary("VPointer"), leftMargin, False)

                ' set new zero position
                channelZero += 2 * channelOffset
                
            ElseIf channelName = "Transverse #1" And _
                My.Settings.WFShowTransverse = True Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1) ' to cause a screen refresh if needed
                End If

                g.DrawString("T", f, brush, leftMargin, channelZero - g.MeasureString("T", f).Height, sf) ' show what channel it is

                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, sScale, 3) ' show amp axis

                ' draw amplitude for channel 1 wave file
                drawChannel(g, wave, 3, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorTransverse, summary("TPointer"), leftMargin, False)
                ' add the second wave file from the Event Browser comparison
                secondWave = True
                drawChannel(g, analysis, 3, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorTransverse, compareSummary("TPointer"), leftMargin, False)

                ' set new zero position
                channelZero += 2 * channelOffset
               
            ElseIf channelName = "1-3 VS" And _
                My.Settings.WFShowVS = True Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1) ' to cause a screen refresh if needed
                End If

                ' Only the height is used, so measuring "VS" gives the same line offset as "VS
                ' #1". VS draws no amplitude axis and advances only one channelOffset.
                g.DrawString("VS #1", f, brush, leftMargin, channelZero - g.MeasureString("VS", f).Height, sf) ' show what channel it is

                ' draw amplitude for channel 1 wave file
                drawChannel(g, vs, 0, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVS, summary("VSPointer"), leftMargin, False)
                ' add the second wave file from the Event Browser comparison
                secondWave = True
                ' VS traces come from vs and vsAnalysis; index 0 is the first unit and index 1 the
                ' second.
                drawChannel(g, vsAnalysis, 0, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorVS, compareSummary("VSPointer"), leftMargin, False)

                ' set new zero position
                channelZero += channelOffset
                
            ElseIf channelName = "Acoustic #2" And _
                My.Settings.WFShowAcoustic2 = True And _
                Convert.ToBoolean(summary("AirOff")) = False And _
                summary("Channels") > 4 Then

                If bw IsNot Nothing Then
                    bw.ReportProgress(1)  ' to cause a screen refresh if needed
                End If

                ' Wave indexes 4 to 7 are the second unit's channels, drawn only when the summary
                ' reports more than 4 channels.
                g.DrawString("A #2", f, brush, leftMargin, channelZero - g.MeasureString("A", f).Height, sf) ' show what channel it is

                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, aScale, 4) ' show amp axis

                ' draw amplitude for channel 1 wave file
                drawChannel(g, wave, 4, aScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorAcoustic, summary("APointer2"), leftMargin, False)
                ' add the second wave file from the Event Browser comparison
                secondWave = True
                drawChannel(g, analysis, 4, aScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorAcoustic, compareSummary("APointer2"), leftMargin, False)

                ' set new zero position
                channelZero += 2 * channelOffset
                
            ElseIf channelName = "Radial #2" And _
                My.Settings.WFShowRadial2 = True And _
                summary("Channels") > 4 Then

                If bw IsNot Nothing Then
                    bw.ReportProgress(1) ' to cause a screen refresh if needed
                End If

                g.DrawString("R #2", f, brush, leftMargin, channelZero - g.MeasureString("R", f).Height, sf) ' show what channel it is

                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, sScale, 5) ' show amp axis

                ' draw amplitude for channel 1 wave file
                drawChannel(g, wave, 5, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorRadial, summary("RPointer2"), leftMargin, False)
                ' add the second wave file from the Event Browser comparison
                secondWave = True
                drawChannel(g, analysis, 5, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorRadial, compareSummary("RPointer2"), leftMargin, False)

                ' set new zero position
                channelZero += 2 * channelOffset
                
            ElseIf channelName = "Vertical #2" And _
                My.Settings.WFShowVertical2 = True And _
                summary("Channels") > 4 Then

                If bw IsNot Nothing Then
                    bw.ReportProgress(1) ' to cause a screen refresh if needed
                End If

                g.DrawString("V #2", f, brush, leftMargin, channelZero - g.MeasureString("V", f).Height, sf) ' show what channel it is

                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, sScale, 6) ' show amp axis

                ' draw amplitude for channel 1 wave file
                drawChannel(g, wave, 6, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVertical, summary("VPointer2"), leftMargin, False)
                ' add the second wave file from the Event Browser comparison
                secondWave = True
                drawChannel(g, analysis, 6, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorVertical, compareSummary("VPointer2"), leftMargin, False)

                ' set new zero position
                channelZero += 2 * channelOffset

            ElseIf channelName = "Transverse #2" And _
                My.Settings.WFShowTransverse2 = True And _
                summary("Channels") > 4 Then

                If bw IsNot Nothing Then
                    bw.ReportProgress(1) ' to cause a screen refresh if needed
                End If

                g.DrawString("T #2", f, brush, leftMargin, channelZero - g.MeasureString("T", f).Height, sf) ' show what channel it is

                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, sScale, 7) ' show amp axis

                ' draw amplitude for channel 1 wave file
                drawChannel(g, wave, 7, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorTransverse, summary("TPointer2"), leftMargin, False)
                ' add the second wave file from the Event Browser comparison
                secondWave = True
                drawChannel(g, analysis, 7, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorTransverse, compareSummary("TPointer2"), leftMargin, False)

                ' set new zero position
                channelZero += 2 * channelOffset
                
            ElseIf channelName = "5-7 VS" And _
                My.Settings.WFShowVS2 = True And _
                summary("Channels") > 4 Then

                If bw IsNot Nothing Then
                    bw.ReportProgress(1) ' to cause a screen refresh if needed
                End If

                g.DrawString("VS #2", f, brush, leftMargin, channelZero - g.MeasureString("VS", f).Height, sf) ' show what channel it is

                ' draw amplitude for channel 1 wave file
                drawChannel(g, vs, 1, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVS, summary("VSPointer2"), leftMargin, False)
                ' add the second wave file from the Event Browser comparison
                secondWave = True
                drawChannel(g, vsAnalysis, 1, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorVS, compareSummary("VSPointer2"), leftMargin, False)

                ' set new zero position
                channelZero += channelOffset

            End If ' for what order to draw
        End Using

        ' always leave this as false to avoid drawing errors and other odd bugs
        secondWave = False
    End Sub
#End Region

#Region " Footer and Letterhead "
    ''' <summary>
    ''' Draws footer in report image.
    ''' This routine draws the footer which may or may not be based on 
    ''' print options
    ''' </summary>
    ''' <param name="g">Graphics object for drawing</param>
    ''' <param name="xpoint">x point of graphic to center the text on</param>
    ''' <param name="ypoint">y where drawing will start (draw going UP!!)</param>
    Shared Sub drawFooter(ByVal g As System.Drawing.Graphics, ByVal xpoint As Single, ByVal ypoint As Single)

        Dim textFont As New Font("Microsoft Sans Serif", 8, FontStyle.Bold) ' Font optimised for printing

        Using sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            ' The text is drawn downward from ypoint, so backing up two line heights leaves one
            ' blank line between the text and the passed y.
            ypoint -= 2 * g.MeasureString("I", textFont).Height ' start one space up and then draw up
            Try
                ' The version is the program's own: ClickOnce deployment (System.Deployment) is not
                ' to be had, and under Mono a reference to it fails this whole routine.
                g.DrawString("Northvale Seismograph Data Analysis V13 - " & String.Format("Version {0}", My.Application.Info.Version.ToString), _
                              textFont, Brushes.Black, xpoint, ypoint, sf)
            Catch ex As Exception
                g.DrawString("Northvale Seismograph Data Analysis V13", _
                             textFont, Brushes.Black, xpoint, ypoint, sf)
            End Try
        End Using
        textFont.Dispose()
    End Sub
#End Region

#Region " Print Grid "
    ''' <summary>
    ''' Major function to print a grid.  The grid can be any size and can span mulitiple pages with the
    ''' columns on each page being controlled by colIndex (in out) and having the full length of the grid
    ''' on each page. The rows are assumed to span pages so control of those is in the main print function
    ''' as rowIndex (in out)
    ''' The code resizes the grid to fit the page width automatically
    ''' </summary>
    ''' <param name="e">Print page event args for the printing page - may be nothing if the general routine used to print the PDF and not the printer</param>
    ''' <param name="g">Graphics object for the page or pdf being drawn into</param>
    ''' <param name="width">width in 100th inches of the page or pdf</param>
    ''' <param name="height">height in 100th inches of the page or pdf</param>
    ''' <param name="leftMargin">left margin in 100th inches of the (selected) printer paper</param>
    ''' <param name="topMargin">top margin in 100th inches of the (selected) printer paper</param>
    ''' <param name="rightMargin">right margin in 100th inches of the (selected) printer paper</param>
    ''' <param name="bottomMargin">bottom margin in 100th inches of the (selected) printer paper</param>
    ''' <param name="dgv">Data grid view to be printed</param>
    ''' <param name="fit">should grid be fit to page width (only option currently)</param>
    ''' <param name="title">Page header to put on the grid print</param>
    ''' <param name="heading">Optional main header for the first page depending on the value passed - can be nothing for all pages</param>
    ''' <param name="colIndex">Index of the column that will start next new page (in out parameter), function should be called with 0 initially</param>
    ''' <param name="rowIndex">Index of the row that will start next new page (in out parameter), function should be called with 0 initially</param>
    ''' <param name="pageNumber">Page number (in out parameter) - initially should be '-1' so at start gets set to 0 and displayed as 1 when first printed (0 base array)</param>
    ''' <param name="docToPrint">Sometimes called outside of doPrint routine (for example when doing a pdf of a grid in FrmEventView) in which case this is nothing</param>
    ''' <returns>Boolean used by main calling routine to see if more pages need to be done</returns>
    Public Shared Function doPrintGrid(ByVal e As PrintPageEventArgs, ByVal g As Graphics, _
                                    ByVal width As Integer, ByVal height As Integer, _
                                    ByVal leftMargin As Integer, ByVal topMargin As Integer, _
                                    ByVal rightMargin As Integer, ByVal bottomMargin As Integer, _
                                    ByVal dgv As DataGridView, ByVal fit As Boolean, _
                                    ByVal title As String, ByVal heading As String, _
                                    ByRef colIndex As Integer, ByRef rowIndex As Integer, ByRef pageNumber As Integer, _
                                    ByVal docToPrint As PrintDocument) As Boolean


        ' A printed page uses 1; an image uses the configured resolution to scale margins and grid
        ' sizes.
        Dim resolution As Single = 1 ' image resolution

        ' Set margins
        If docToPrint Is Nothing Then
            ' an image generally on screen - so set the margins based on resolution
            resolution = My.Settings.ImageResolution
            ' Margins are scaled into image units. Example: 100 with resolution 2 becomes 200.
            leftMargin = CType(leftMargin * resolution, Integer)
            topMargin = CType(topMargin * resolution, Integer)
            rightMargin = CType(rightMargin * resolution, Integer)
            bottomMargin = CType(bottomMargin * resolution, Integer)
        Else
            ' else a printed page with printer HARD margins set 
            leftMargin -= docToPrint.DefaultPageSettings.HardMarginX
            topMargin -= docToPrint.DefaultPageSettings.HardMarginY
            rightMargin += docToPrint.DefaultPageSettings.HardMarginX
            bottomMargin += docToPrint.DefaultPageSettings.HardMarginY
        End If

        ' From here width is the x of the right edge, not a width. Example: width 850, right
        ' margin 100, HardMarginX 25 gives an edge at 725 in graphics units, which is 750 on
        ' paper.
        width -= rightMargin ' back off to right margin
        ' The footer uses the full height so it sits inside the bottom margin; height becomes the
        ' bottom limit for rows only after this call.
        drawFooter(g, (leftMargin + width) / 2, height) ' draw footer using height before bottom margin is backed off
        height -= bottomMargin ' back off bottom margin before anything else

        ' draw the logo if needed
        If My.Settings.UseLogo And My.Settings.LogoPath IsNot Nothing Then
            ' The logo gets the height after the bottom margin is removed.
            drawLogo(g, width, height, resolution, docToPrint)
        End If

        ' Routine is based on trying to fit entire printout on a page horizontally
        Dim x As Single
        Dim y As Single ' top left working corners
        Dim brush As Brush = Brushes.Black ' make sure everyone on B&W printers can see everything
        Dim sf As New StringFormat
        Dim f As System.Drawing.Font = Nothing

        Try ' to be sure format is disposed
            sf.Alignment = StringAlignment.Center
            f = New System.Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Bold) ' font optimised for printing

            ' Headings are centered between the left margin and the right edge.
            x = (leftMargin + width) / 2 ' center it
            y = topMargin ' start at the top
            If heading IsNot Nothing Then
                g.DrawString(heading, f, brush, x, y, sf)  ' draw heading
                y += g.MeasureString(heading, f).Height
            End If
            g.DrawString(title, f, brush, x, y, sf) ' draw title
            ' The title advances y by a single line height.
            y += g.MeasureString("I", f).Height
            f.Dispose()

            x = leftMargin ' start at the left
            sf.Alignment = StringAlignment.Far
            Dim sizeFactor As Single = 1 ' will calculate if needed - used in printing if fit. Could be used elsewhere easily
            If fit Then ' print on one page per width ala original code
                ' Have to figure out what the total width of the printout is and if bigger than width, use the sizeFactor to
                ' smalle all the fonts and column widths
                Dim total As Single = leftMargin ' calc total horizontal size of printout based on column width
                For Each c As DataGridViewColumn In dgv.Columns
                    If c.Visible Then
                        total += (c.Width * resolution)
                    End If
                Next
                ' The scale compares the usable right edge with the left margin plus all visible
                ' column widths. Example: left 50, columns 1000, edge 725 gives 725 / 1050, about
                ' 0.69, and an 8.25 font becomes about 5.7. A narrow grid gives a factor above 1
                ' and a larger font.
                sizeFactor = width / total
                ' 8.25 is the base print size, scaled to fit the page width.
                f = New Font("Microsoft Sans Serif", CType(8.25 * sizeFactor, Single), FontStyle.Regular) ' make font smaller to make fit on page if needed
            Else
                ' Outside fit mode sizeFactor stays 1 and the grid's own font is used.
                f = dgv.Font ' use font from grid
            End If

            ' figure out last column
            Dim lastVisibleCol As Integer = 0
            ' lastPrintedCol carries across rows on this page and decides which columns the next
            ' page starts from.
            Dim lastPrintedCol As Integer = 0
            For Each c As DataGridViewColumn In dgv.Columns
                If c.Visible Then
                    ' lastVisibleCol ends as the index of the last visible column, or 0 if none is
                    ' visible.
                    lastVisibleCol = c.Index
                End If
            Next

            ' first print the column captions from the first column on this page to the last on this page
            For k As Integer = colIndex To lastVisibleCol
                ' Hidden columns take no space in the printout.
                If Not dgv.Columns(k).Visible Then
                    Continue For
                End If
                ' In fit mode every column passes this test, so all columns go on one page and
                ' colIndex is never advanced here.
                If x + (dgv.Columns(k).Width * resolution) <= width Or fit Then
                    ' x moves to the column's right edge before drawing because Far alignment ends
                    ' the text at x.
                    x += (dgv.Columns(k).Width * resolution) * sizeFactor ' at font size set above
                    ' draw the string for each column name or image
                    g.DrawString(dgv.Columns(k).HeaderText, f, brush, x, y, sf)
                Else
                    ' reached the end of the page size horizontally 
                    GoTo here
                End If
            Next
' Reached when the next header would cross the right edge; rows use the same width test, so they
' stop at the same column.
here:
            'go down to draw actual rows
            y += dgv.ColumnHeadersHeight * resolution
            ' Rows start at the left again below the header band.
            x = leftMargin

            ' set text in center and center it 
            sf.LineAlignment = StringAlignment.Center

            ' figure out vertical if we can fit a row on the page 
            For j As Integer = rowIndex To dgv.Rows.Count - 1
                ' Row heights are not multiplied by sizeFactor, so fit mode shrinks the grid only
                ' horizontally.
                If y + (dgv.Rows(j).Height * resolution) <= height Then
                    ' fits in vertical space, loop for columns
                    For i As Integer = colIndex To lastVisibleCol
                        ' Hidden cells are skipped just as their headers are.
                        If Not dgv.Rows(j).Cells(i).Visible Then
                            Continue For
                        End If
                        If x + (dgv.Columns(i).Width * resolution) <= width Or fit Then
                            ' All fits on the page for each column, draw it and the next column
                            ' all scaled using the size parameter - which is 1 unless overordned in fit mode
                            x += (dgv.Columns(i).Width * resolution) * sizeFactor
                            ' draw the string for each column name or image

                            ' need to do something different if it is an image
                            Dim t As Type = dgv.Columns(i).GetType
                            ' Only columns whose exact type is DataGridViewImageColumn are drawn
                            ' as images; the name match excludes subclasses.
                            If t.Name = "DataGridViewImageColumn" Then

                                ' draw the image from the grid on the printout making it fit in the cell and centered on the text
                                Dim Rect As New RectangleF((x - dgv.Columns(i).Width * resolution * sizeFactor), (y - dgv.Rows(j).Height * resolution / 2), _
                                                           dgv.Columns(i).Width * resolution * sizeFactor, dgv.Rows(j).Height * resolution)

                                ' The rectangle covers the column just passed, centered on y, to
                                ' match the centered line alignment of the text.
                                g.DrawImage(CType((dgv.Rows(j).Cells(i).FormattedValue), Image), Rect)
                            Else
                                g.DrawString(CType((dgv.Rows(j).Cells(i).FormattedValue), String), f, brush, x, y, sf)
                            End If

                            ' Records progress so a page break can resume at the next column.
                            lastPrintedCol = i ' remember the last printed column on this row
                        Else
                            ' reached the end of the page size horizontally 
                            GoTo here2
                        End If
                    Next ' move to next row
here2:              x = leftMargin ' start at left
                    ' y moves down one unscaled row height; x was reset to the left margin.
                    y += dgv.Rows(j).Height * resolution ' bump down one line but no other change to x
                Else
                    ' reached the end of the page size vertically
                    If j <= dgv.Rows.Count - 1 And lastPrintedCol < lastVisibleCol Then
                        ' have to draw left over columns on the page first, then start a new page 
                        ' so tell it to redo the same row after settting the colIndex 
                        pageNumber += 1
                        ' Far alignment with centered line alignment puts the page number's right
                        ' end at the right edge, vertically centered on the bottom limit.
                        x = width ' position page number
                        y = height
                        g.DrawString("Page: " & pageNumber, f, brush, x, y, sf)
                        ' e is Nothing when drawing to a PDF or image, and the caller then relies
                        ' on the return value.
                        If e IsNot Nothing Then
                            e.HasMorePages = True
                        End If
                        ' rowIndex is left unchanged, so the next page repeats the same rows with
                        ' the columns after the last one printed.
                        colIndex = lastPrintedCol + 1
                        Return True ' cause to redo this routine for the same row since returned before it was incremented
                    ElseIf j <= dgv.Rows.Count And lastPrintedCol = lastVisibleCol Then
                        ' memory out exit without incrementing rowIndex as this routine is
                        ' called again with doPrintGrid to clean up the last bit which may not be a full page long
                        colIndex = 0
                        ' Row j did not fit, so the next page starts at it with the first column.
                        rowIndex = j
                        ' pageNumber is incremented before it is drawn, so each page shows the
                        ' count after this page.
                        pageNumber += 1
                        x = width ' position page number
                        y = height
                        g.DrawString("Page: " & pageNumber, f, brush, x, y, sf)
                        If e IsNot Nothing Then
                            e.HasMorePages = True
                        End If
                        Return True
                    End If
                End If ' for more room 
            Next ' for each row 

            ' if here have hit last row , and returned by now for having to left over columns and returned when hit end of last row
            ' so last row not fitting on page completely needs to cause another full page
            If lastPrintedCol < lastVisibleCol And lastPrintedCol > 0 Then
                pageNumber += 1
                x = width ' position page number
                y = height
                g.DrawString("Page: " & pageNumber, f, brush, x, y, sf)
                If e IsNot Nothing Then
                    e.HasMorePages = True
                End If
                colIndex = lastPrintedCol + 1
                Return True ' cause to redo this routine for the same row since returned before it was incremented
            Else
                ' last page: remaining rows and columns all printed
                pageNumber += 1
                x = width ' position page number
                y = height
                g.DrawString("Page: " & pageNumber, f, brush, x, y, sf)
            End If
            ' and fell through so done and complete - signal to stop this if this is called by doPrint from doPrintGrid
            Return False ' and will stop this if this is called from doPrint
        Finally
            ' The format is disposed on every return path, including the early returns inside the
            ' row loop.
            sf.Dispose()
            If f IsNot Nothing AndAlso f IsNot dgv.Font Then f.Dispose()
        End Try
    End Function
#End Region

End Class
