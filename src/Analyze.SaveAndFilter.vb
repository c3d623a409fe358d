' Saves the analysis of the current record as delimited text or XML, exports rendered pages as
' JPEG, PNG or PDF, and handles the page setup and filter menu items. The current record is the
' row of ReviewAnalyze.dgvRows at recordCounter. saveAsTextXML takes the output format and
' delimiter from My.Settings. It takes the file name prefix and the choice of writer from
' summary("Type") and processType or hiProcessType. The image export can walk every row by setting
' recordCounter and calling getRecord before each render, and restores the original record
' afterwards. The filter handlers change the shared filter state and then call getRecord so the
' record is shown again with that state.
Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

#Region "Menu Items"

    ''' <summary>
    ''' The dialog title, delimiter and suggested name come from the two settings. Only the "Text"
    ''' type paired with "Comma" or "Tab" gets a delimiter. Every other combination gets the XML
    ''' title and an .xml name with an empty delimiter.
    ''' </summary>
    Private Sub saveAsTextXML()
        Try
            Dim title As String = ""
            Dim delimiter As String = ""
            Dim initialName As String = ""

            If My.Settings.SaveAsDelimiter = "Comma" And My.Settings.SaveAsType = "Text" Then
                title = "Save analysis as comma delimited text file"
                delimiter = ","
                ' GetName keeps only the file name of the record's Path, so a Path of
                ' C:\data\run1.dat suggests run1.txt, with no folder.
                initialName = My.Computer.FileSystem.GetName(System.IO.Path.ChangeExtension(ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value, "txt"))
            ElseIf My.Settings.SaveAsDelimiter = "Tab" And My.Settings.SaveAsType = "Text" Then
                title = "Save analysis as tab delimited text file"
                delimiter = vbTab
                initialName = My.Computer.FileSystem.GetName(System.IO.Path.ChangeExtension(ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value, "txt"))
            Else
                title = "Save analysis as XML file"
                initialName = My.Computer.FileSystem.GetName(System.IO.Path.ChangeExtension(ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value, "xml"))
            End If

            ' The prefix names the analysis in the suggested file. For example, an FFT of run1
            ' becomes FFT_run1.txt. Standard, Compare and CompareFFT waveforms get no prefix, and
            ' histograms are checked against hiProcessType, where only Curve adds one.
            If summary("Type") = "Waveform" Then
                If processType = ProcessTypes.FFT Then
                    initialName = "FFT_" & initialName
                ElseIf processType = ProcessTypes.Curve Then
                    initialName = "Curves_" & initialName
                ElseIf processType = ProcessTypes.Displacement Then
                    initialName = "Displacement_" & initialName
                ElseIf processType = ProcessTypes.Acceleration Then
                    initialName = "Acceleration_" & initialName
                ElseIf processType = ProcessTypes.ResponseSpectra Then
                    initialName = "ResponseSpectra_" & initialName
                ElseIf processType = ProcessTypes.ResponseWaveform Then
                    initialName = "ResponseWaveform_" & initialName
                ElseIf processType = ProcessTypes.Ponderation Then
                    initialName = "Ponderation_" & initialName
                End If
            ElseIf summary("Type") = "Histogram" Then
                If hiProcessType = ProcessTypes.Curve Then
                    initialName = "Curves_" & initialName
                End If
            End If

            Dim outFile As String = Nothing

            If My.Settings.SaveAsType = "Text" Then
                outFile = CommonFunctions.saveFile(title, "txt", initialName)
            Else
                outFile = CommonFunctions.saveFile(title, "xml", initialName)
            End If

            ' When saveFile returns Nothing, nothing is opened or written.
            If outFile IsNot Nothing Then
                Dim writer As System.Xml.XmlWriter = Nothing

                ' An XmlWriter exists only for XML output. In text mode it stays Nothing and is
                ' still passed to writeData, which receives the type string as its last argument.
                If My.Settings.SaveAsType <> "Text" Then
                    Dim settings As New System.Xml.XmlWriterSettings
                    settings.Indent = True
                    writer = System.Xml.XmlWriter.Create(outFile, settings)
                End If

                If summary("Type") = "Waveform" Then
                    If My.Settings.SaveAsType = "Text" Then
                        writeCommonHeader(outFile, delimiter, ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value)
                    Else
                        writeXMLHeader(writer, outFile, ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value)
                    End If

                    ' Standard waveforms go to writeData with the raw record. In text mode, FFT
                    ' results come from fftDT, while Curve and ResponseSpectra results share
                    ' analysisDT. All three share one XML writer.
                    If processType = ProcessTypes.Standard Then
                        writeData(writer, ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value, outFile, delimiter, ReviewAnalyze.dgvRows(recordCounter).Cells("Status").Value, My.Settings.SaveAsType)
                    ElseIf processType = ProcessTypes.FFT Or processType = ProcessTypes.Curve Or processType = ProcessTypes.ResponseSpectra Then
                        If My.Settings.SaveAsType = "Text" Then
                            If processType = ProcessTypes.FFT Then
                                writeAnalysisTxtData(outFile, delimiter, fftDT)
                            Else
                                writeAnalysisTxtData(outFile, delimiter, analysisDT)
                            End If
                        Else
                            writeAnalysisXMLData(writer, outFile)
                        End If
                    ElseIf processType = ProcessTypes.Displacement Or processType = ProcessTypes.Acceleration Or processType = ProcessTypes.ResponseWaveform Or processType = ProcessTypes.Ponderation Then
                        If My.Settings.SaveAsType = "Text" Then
                            writeAnalysisWaveformTxtData(outFile, delimiter)
                        Else
                            writeAnalysisWaveformXMLData(writer, outFile)
                        End If
                    End If
                ElseIf summary("Type") = "Histogram" Then
                    If My.Settings.SaveAsType = "Text" Then
                        writeCommonHeader(outFile, delimiter, ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value)
                        writeData(writer, ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value, outFile, delimiter, ReviewAnalyze.dgvRows(recordCounter).Cells("Status").Value, "Text")
                    Else
                        writeXMLHeader(writer, outFile, ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value)
                        writeData(writer, ReviewAnalyze.dgvRows(recordCounter).Cells("Path").Value, outFile, delimiter, ReviewAnalyze.dgvRows(recordCounter).Cells("Status").Value, "XML")
                    End If
                End If
                If writer IsNot Nothing Then writer.Close()
            End If
        Catch ex As Exception
            ' Any exception in the save path is reported in a message box and not rethrown.
            MessageBox.Show(ex.Message, "Program Error - Analyze.saveAsTextXML", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Printing"

    ''' <summary>
    ''' Six menu items share this handler. The sender's name decides the format: "JPEG", then "PNG",
    ''' and anything else means PDF. A name containing "All" exports every row instead of only the
    ''' current one.
    ''' </summary>
    Private Sub createImage_Click(sender As Object, e As EventArgs) Handles tsmiSaveAsJPEG.Click, tsmiSaveAsPDF.Click, tsmiSaveAsPNG.Click, tsmiSaveAllAsJPEG.Click, tsmiSaveAllAsPDF.Click, tsmiSaveAllAsPNG.Click
        If testParameters() Then
            Using f As New FolderBrowserDialog
                With f
                    .Description = "Select folder to store images."

                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' For PDF, imageType stays Nothing, because createImage only uses it on
                        ' the bitmap path.
                        Dim imageType As Imaging.ImageFormat = Nothing
                        Dim selectedType As String = Nothing

                        If sender.name.ToString.Contains("JPEG") Then
                            imageType = Imaging.ImageFormat.Jpeg
                            selectedType = "jpeg"
                        ElseIf sender.name.ToString.Contains("PNG") Then
                            imageType = Imaging.ImageFormat.Png
                            selectedType = "png"
                        Else
                            selectedType = "pdf"
                        End If

                        If selectedType = "pdf" Then
                            lblProgress.Text = "Creating PDF... please wait"
                        ElseIf selectedType = "jpeg" Then
                            lblProgress.Text = "Creating JPEG... please wait"
                        ElseIf selectedType = "png" Then
                            lblProgress.Text = "Creating PNG... please wait"
                        End If

                        ' DoEvents lets the progress label repaint before the export blocks the UI
                        ' thread.
                        My.Application.DoEvents()

                        If sender.name.ToString.Contains("All") Then
                            ' The current index is saved first. Each row is loaded through
                            ' getRecord so that createImage renders that row's data, and then the
                            ' original record is reloaded.
                            Dim temp As Integer = recordCounter
                            For i As Integer = 0 To ReviewAnalyze.dgvRows.Count - 1
                                recordCounter = i
                                getRecord()

                                ' A "Cancel" answer to an overwrite prompt ends the whole batch,
                                ' while "No" skips only that row's file.
                                If createImage(selectedType, .SelectedPath, sender.ToString, imageType, ReviewAnalyze.dgvRows(i)) = "Cancel" Then
                                    Exit For
                                End If
                            Next

                            recordCounter = temp
                            getRecord()
                            lblProgress.Text = "Progress"
                            ProgressBar1.Value = 0
                        Else
                            createImage(selectedType, .SelectedPath, sender.ToString, imageType, ReviewAnalyze.dgvRows(recordCounter))
                        End If
                    End If
                End With
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Returns "No" or "Cancel" when the user declines to replace an existing file, and "Okay"
    ''' after writing. The sender string passed in decides whether PDF is written.
    ''' </summary>
    Private Function createImage(selectedType As String, path As String, sender As String, imageType As Imaging.ImageFormat, row As DataGridViewRow) As String
        Dim pageHeight, pageWidth As Integer
        Dim bitSize As Bitmap = Nothing

        ' setImageData prepares the page size and the bitmap from docToPrint. The Using blocks
        ' dispose the bitmap and its Graphics once the file is saved.
        CommonFunctions.setImageData(pageHeight, pageWidth, bitSize, docToPrint)

        Using bitSize
        Using g As Graphics = Graphics.FromImage(bitSize)
            g.Clear(Color.White)

            ' The file name is the Record cell without its extension, plus a suffix for the
            ' process type, placed in the chosen folder. For example, run1.dat under
            ' ResponseSpectra exported as pdf becomes run1 PVRS.pdf.
            Dim file As String = IO.Path.GetFileNameWithoutExtension(CType(row.Cells("Record").Value, String))

            If summary("Type") = "Waveform" Then
                If processType = ProcessTypes.FFT Then
                    file &= " FFT"
                ElseIf processType = ProcessTypes.Curve Then
                    file &= " Curves"
                ElseIf processType = ProcessTypes.Displacement Then
                    file &= " Displacement"
                ElseIf processType = ProcessTypes.Acceleration Then
                    file &= " Acceleration"
                ElseIf processType = ProcessTypes.Compare Then
                    file &= " Compare"
                ElseIf processType = ProcessTypes.CompareFFT Then
                    file &= " Compare FFT"
                ElseIf processType = ProcessTypes.ResponseSpectra Then
                    file &= " PVRS"
                ElseIf processType = ProcessTypes.ResponseWaveform Then
                    file &= " PVR Waveform"
                ElseIf processType = ProcessTypes.Ponderation Then
                    file &= " Ponderation"
                End If
            ElseIf summary("Type") = "Histogram" Then
                If hiProcessType = ProcessTypes.Curve Then
                    file &= " Curves"
                End If
            End If

            file = IO.Path.Combine(path, IO.Path.ChangeExtension(file, selectedType))

            If My.Computer.FileSystem.FileExists(file) Then
                ' Button2, No, is the default, so pressing Enter does not overwrite.
                Dim response As DialogResult = MessageBox.Show("The file " & My.Computer.FileSystem.GetName(file) & " already exists. Do you want to replace it?", "Replace File", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If response = Windows.Forms.DialogResult.No Then
                    Return "No"
                ElseIf response = Windows.Forms.DialogResult.Cancel Then
                    Return "Cancel"
                End If
            End If

            ' doPrint draws the row onto the bitmap's Graphics along with the notes text.
            ' ntbSeismicScale must hold a number, since CType to Single throws otherwise.
            CommonFunctions.doPrint(row, Nothing, g, pageHeight, pageWidth, Nothing, linearAcousticScale, CType(ntbSeismicScale.Text, Single), needRMs, isCorrected, tbNotes.Text)

            If sender.Contains("PDF") Then
                ' For PDF, the rendered bitmap is placed on a single PdfSharp page and stretched
                ' to the page's full width and height.
                Dim document As New PdfSharp.Pdf.PdfDocument
                Dim p As PdfSharp.Pdf.PdfPage = New PdfSharp.Pdf.PdfPage
                document.Pages.Add(p)
                Dim x As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(p)

                Dim url As New IO.MemoryStream
                bitSize.Save(url, Imaging.ImageFormat.Bmp)
                ' Saving leaves the stream positioned at its end, so it is rewound before
                ' XImage.FromStream reads it.
                url.Position = 0
                Dim image As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(url)
                x.DrawImage(image, 0, 0, p.Width, p.Height)
                document.Save(file)
                document.Close()
            Else
                ' JPEG and PNG are written directly from the bitmap in the chosen format.
                bitSize.Save(file, imageType)
            End If
        End Using
        End Using

        Return "Okay"
    End Function

    ''' <summary>
    ''' Loads the saved margins and orientation into the PageSetup form, and writes them back to
    ''' My.Settings only when the user clicks OK.
    ''' </summary>
    Private Sub tsmiPageSetup_Click(sender As Object, e As EventArgs) Handles tsmiPageSetup.Click

        PageSetup.leftMargin = My.Settings.MarginLeft
        PageSetup.rightMargin = My.Settings.MarginRight
        PageSetup.topMargin = My.Settings.MarginTop
        PageSetup.bottomMargin = My.Settings.MarginBottom
        PageSetup.landscape = My.Settings.Landscape
        PageSetup.fit = False
        PageSetup.setupForm()

        If PageSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.MarginBottom = PageSetup.bottomMargin
            My.Settings.MarginLeft = PageSetup.leftMargin
            My.Settings.MarginRight = PageSetup.rightMargin
            My.Settings.MarginTop = PageSetup.topMargin
            My.Settings.Landscape = PageSetup.landscape
            My.Settings.Save()
        End If

        ' The orientation is applied to docToPrint after either dialog result, using whatever
        ' value PageSetup.landscape holds at that point.
        docToPrint.DefaultPageSettings.Landscape = PageSetup.landscape

        ' Disposing the default PageSetup instance means the next opening starts with a fresh
        ' form, which is why the values are loaded again each time.
        PageSetup.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' useAdvanced selects either the simple Filter dialog or the AdvancedFilter dialog. Only OK
    ''' changes the status label and reloads the record, and the dialog is disposed either way.
    ''' </summary>
    Private Sub tsmiApplyFilter_Click(sender As Object, e As EventArgs) Handles tsmiApplyFilter.Click
        If Not useAdvanced Then
            If Filter.ShowDialog() = Windows.Forms.DialogResult.OK Then
                lblFilterStatus.Text = "Fiter Status: Record is filtered."
                getRecord()
            End If

            Filter.Dispose()
        Else
            If AdvancedFilter.ShowDialog = Windows.Forms.DialogResult.OK Then
                lblFilterStatus.Text = "Fiter Status: Record is filtered."
                getRecord()
            End If

            AdvancedFilter.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Removing the filter reverses whichever mode is active. Simple mode sets filterType to
    ''' "None", while advanced mode turns off the filter flag on all eight channels. The record is
    ''' then reloaded without filtering.
    ''' </summary>
    Private Sub tsmiRemoveFilter_Click(sender As Object, e As EventArgs) Handles tsmiRemoveFilter.Click
        lblFilterStatus.Text = "Filter Status: Record is not filtered."

        If Not useAdvanced Then
            filterType = "None"
        Else
            channel1UseFilter = False
            channel2UseFilter = False
            channel3UseFilter = False
            channel4UseFilter = False
            channel5UseFilter = False
            channel6UseFilter = False
            channel7UseFilter = False
            channel8UseFilter = False
        End If

        getRecord()
    End Sub

#End Region

End Class
