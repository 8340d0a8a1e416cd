' Merges the Excel workbooks listed in a ListView into one new workbook by driving Excel through
' late-bound COM. Each of the three public functions starts Excel and opens every listed file in
' turn. It copies each sheet's used area from the top-left cell and pastes it into a new workbook
' at a moving offset kept in the array doluSayilari, then asks the user where to save. The
' functions differ only in where the pastes land: stacked below on the matching sheet, stacked
' below on sheet 1, or placed to the right on the matching sheet. All three return True only when
' the user confirms the save dialog; cancelling or any exception returns False after Excel quits.
Namespace App.ListViewExport
    ''' <summary>
    ''' Holds no fields, and each call creates and quits its own Excel instance, so calls share no
    ''' state.
    ''' </summary>
    Friend Class ListViewExporter

        ''' <summary>
        ''' Appends the rows of sheet n of every listed workbook under one another on sheet n of the
        ''' result, for n from 1 to sheetCount; a source with fewer sheets fills only its first
        ''' sheets. Sub-item 4 of each ListView item must hold a path Excel can open, and the list
        ''' order fixes the order of the rows.
        ''' </summary>
        Public Function StackRowsSheetBySheet(ByRef listView As ListView, folderPath As String, ByRef statusLabel As ToolStripStatusLabel, Optional ByVal sheetCount As Byte = 1) As Boolean

            ' Return value; stays False unless the save dialog is confirmed.
            Dim [in] As Boolean
            Dim doluSayilari() As Integer
            Dim exceluygulama, hedefKitap, kaynakKitap, kaynakSayfa, kopyaAlani As Object
            Dim dosyaYolu As String
            Dim uzanti As String
            Dim dia As SaveFileDialog
            Dim satirSayisi, sutunSayisi As Long
            Dim sayfaAdedi As Byte
            Dim sayfaNo As Long
            Dim x As Integer
            Dim hataFormu As Global.MyBox

            Try
                ' Adds a trailing backslash so folderPath works both as the dialog's start folder
                ' and as a prefix joined with a file name on cancel.
                If Right(folderPath, 1) <> "\" Then folderPath = folderPath & "\"

                ' Byte cannot be negative, so only sheetCount = 0 ends here, before Excel is
                ' started.
                If sheetCount < 1 Then
                    [in] = False
                    Return [in]
                End If

                'excel uygulamasına baglantı
                exceluygulama = CreateObject("Excel.Application")
                'excel'de yeni workbook açıyor
                hedefKitap = exceluygulama.Workbooks.Add
                ' Index n holds the last filled row of target sheet n and index 0 is unused; all
                ' start at 0, so the first paste on each sheet goes to row 1.
                ReDim doluSayilari(sheetCount)

                ' Brings the new workbook up to sheetCount sheets, each one inserted before the
                ' current last sheet. Example: a new workbook with 1 sheet and sheetCount = 3 runs
                ' the loop twice; if the workbook already has enough sheets, the loop runs zero
                ' times and any extra sheets stay.
                For sayfaNo = 1 To sheetCount - hedefKitap.Worksheets.Count
                    hedefKitap.Worksheets.Add(hedefKitap.Worksheets(hedefKitap.Worksheets.Count))
                Next

                If listView.Items.Count >= 0 Then
                    For x = 0 To listView.Items.Count - 1
                        ' Lets the form process pending messages so the status text repaints and
                        ' the window stays responsive while Excel works.
                        Application.DoEvents()
                        ' Sub-item 4 holds the workbook path, and sub-item 2 holds the text shown
                        ' in the status label next to the 1-based row number.
                        dosyaYolu = listView.Items(x).SubItems(4).Text
                        statusLabel.Text = "Dikkat: Mobil Analizler sekmesinde, " & CStr(x + 1) & " satırındaki " & listView.Items(x).SubItems(2).Text
                        kaynakKitap = exceluygulama.Workbooks.Open(dosyaYolu)
                        ' Takes the smaller of the source's sheet count and sheetCount. Example: a
                        ' source with 5 sheets and sheetCount = 3 gives 3, while a source with 2
                        ' sheets gives 2.
                        sayfaAdedi = IIf(kaynakKitap.Worksheets.Count < sheetCount, kaynakKitap.Worksheets.Count, sheetCount)

                        For sayfaNo = 1 To sayfaAdedi
                            kaynakSayfa = kaynakKitap.Worksheets(sayfaNo)
                            ' Last used row = first used row + row count - 1. Example: a used
                            ' range starting at row 3 with 10 rows ends at row 12; the copied
                            ' range still starts at row 1 or 2, so blank leading rows come with
                            ' it.
                            satirSayisi = kaynakSayfa.UsedRange.Row + kaynakSayfa.UsedRange.Rows.Count - 1
                            sutunSayisi = kaynakSayfa.UsedRange.Column + kaynakSayfa.UsedRange.Columns.Count - 1
                            ' Range.Select below needs its sheet to be active, so the sheet is
                            ' activated first.
                            kaynakSayfa.Activate()
                            ' Only the first file contributes its row 1, so the header appears
                            ' once. The used range's last row and column serve as the last cell.
                            If x = 0 Then
                                kopyaAlani = kaynakSayfa.Range(kaynakSayfa.Cells(1, 1), kaynakSayfa.Cells(satirSayisi, sutunSayisi))
                            Else
                                kopyaAlani = kaynakSayfa.Range(kaynakSayfa.Cells(2, 1), kaynakSayfa.Cells(satirSayisi, sutunSayisi))
                            End If
                            kopyaAlani.Select()
                            kopyaAlani.Copy()
                            ' Pastes one row below the last filled row of the matching target
                            ' sheet, starting in column A.
                            hedefKitap.Worksheets(sayfaNo).Cells(doluSayilari(sayfaNo) + 1, 1).PasteSpecial(-4104)
                            ' The new end is read from the target's used range, not from the
                            ' copied size. Example: the first file pastes rows 1–12, so the value
                            ' becomes 12, and the next file, header skipped, lands at row 13.
                            doluSayilari(sayfaNo) = hedefKitap.Worksheets(sayfaNo).UsedRange.Row + hedefKitap.Worksheets(sayfaNo).UsedRange.Rows.Count - 1
                        Next

                        ' Empties the clipboard so the copied range is not kept once the source
                        ' workbook closes.
                        Clipboard.SetDataObject(DBNull.Value)
                        ' Closing each source before the next opens keeps only one source workbook
                        ' open at a time.
                        kaynakKitap.Close()
                        ' Ticks each row once its file is merged; if an exception stops the run,
                        ' the ticked rows show which files went in.
                        listView.Items(x).Checked = True
                    Next
                End If

                ' With an empty list, Items(0) raises an exception here, and the Catch turns it
                ' into the error dialog and a False result.
                If Right(listView.Items(0).SubItems(2).Text, 5) = "" Then
                    uzanti = ""
                Else
                    uzanti = ""
                End If

                ' The dialog starts in folderPath; RestoreDirectory puts the process's current
                ' directory back after the dialog closes.
                dia = New SaveFileDialog
                dia.Title = "Tablo kaydetme yeri"
                dia.FileName = ""
                dia.Filter = ""
                dia.InitialDirectory = folderPath
                dia.RestoreDirectory = True

                If dia.ShowDialog() = DialogResult.OK Then
                    ' A file already at the chosen path is deleted first, so SaveAs writes to a
                    ' free path.
                    If Dir(dia.FileName, FileAttribute.Normal) <> "" Then
                        Kill(dia.FileName)
                    End If
                    hedefKitap.SaveAs(dia.FileName)
                    hedefKitap.Close()
                    statusLabel.Text = ""
                    ' Quit follows Close, so Excel has no open workbook left; clearing the
                    ' variables drops this method's references to the COM objects.
                    exceluygulama.Quit()
                    doluSayilari = Nothing
                    kopyaAlani = Nothing
                    kaynakSayfa = Nothing
                    hedefKitap = Nothing
                    kaynakKitap = Nothing
                    [in] = True
                Else
                    ' On cancel, the merged workbook is still saved under a path built from
                    ' folderPath and uzanti, then closed and that file deleted, so nothing stays
                    ' on disk and the result is False.
                    hedefKitap.SaveAs(folderPath & "" & uzanti)
                    hedefKitap.Close()
                    Kill(folderPath & "" & uzanti)
                    statusLabel.Text = ""
                    exceluygulama.Quit()
                    doluSayilari = Nothing
                    kopyaAlani = Nothing
                    kaynakSayfa = Nothing
                    hedefKitap = Nothing
                    kaynakKitap = Nothing
                    [in] = False
                End If
            Catch ex As Exception
                ' Excel closes the workbooks unsaved and quits, so no hidden instance stays behind.
                If exceluygulama IsNot Nothing Then
                    exceluygulama.DisplayAlerts = False
                    exceluygulama.Quit()
                End If
                doluSayilari = Nothing
                kopyaAlani = Nothing
                kaynakSayfa = Nothing
                hedefKitap = Nothing
                kaynakKitap = Nothing
                ' Any failure, such as a file that cannot be opened, shows the exception text in a
                ' MyBox dialog and returns False.
                hataFormu = New Global.MyBox(ex.ToString(), "g_2")
                hataFormu.ShowDialog()
                [in] = False
            End Try
            Return [in]
        End Function

        ''' <summary>
        ''' Same flow as StackRowsSheetBySheet, but every sheet of every source is appended on sheet
        ''' 1 of the result, so sheetCount only sets how many sheets the new workbook gets. Files
        ''' after the first drop row 1 on every sheet.
        ''' </summary>
        Public Function StackAllSheetsOnFirstSheet(ByRef listView As ListView, folderPath As String, ByRef statusLabel As ToolStripStatusLabel, Optional ByVal sheetCount As Byte = 1) As Boolean

            Dim [in] As Boolean
            Dim doluSayilari() As Integer
            Dim exceluygulama, hedefKitap, kaynakKitap, kaynakSayfa, kopyaAlani As Object
            Dim dosyaYolu As String
            Dim uzanti As String
            Dim dia As SaveFileDialog
            Dim satirSayisi, sutunSayisi As Long
            Dim sayfaAdedi As Byte
            Dim sayfaNo As Long
            Dim x As Integer
            Dim hataFormu As Global.MyBox

            Try
                If Right(folderPath, 1) <> "\" Then folderPath = folderPath & "\"

                If sheetCount < 1 Then
                    [in] = False
                    Return [in]
                End If

                'excel uygulamasına baglantı
                exceluygulama = CreateObject("Excel.Application")
                'excel'de yeni workbook açıyor
                hedefKitap = exceluygulama.Workbooks.Add
                ' Only index 1 is used in this method.
                ReDim doluSayilari(sheetCount)

                For sayfaNo = 1 To sheetCount - hedefKitap.Worksheets.Count
                    hedefKitap.Worksheets.Add(hedefKitap.Worksheets(hedefKitap.Worksheets.Count))
                Next

                If listView.Items.Count >= 0 Then
                    For x = 0 To listView.Items.Count - 1
                        Application.DoEvents()
                        dosyaYolu = listView.Items(x).SubItems(4).Text
                        statusLabel.Text = "Dikkat: Mobil Analizler sekmesinde, " & CStr(x + 1) & " satırındaki " & listView.Items(x).SubItems(2).Text
                        kaynakKitap = exceluygulama.Workbooks.Open(dosyaYolu)
                        ' All sheets of the source are taken, whatever sheetCount is.
                        sayfaAdedi = kaynakKitap.Worksheets.Count

                        For sayfaNo = 1 To sayfaAdedi
                            kaynakSayfa = kaynakKitap.Worksheets(sayfaNo)
                            satirSayisi = kaynakSayfa.UsedRange.Row + kaynakSayfa.UsedRange.Rows.Count - 1
                            sutunSayisi = kaynakSayfa.UsedRange.Column + kaynakSayfa.UsedRange.Columns.Count - 1
                            kaynakSayfa.Activate()
                            If x = 0 Then
                                kopyaAlani = kaynakSayfa.Range(kaynakSayfa.Cells(1, 1), kaynakSayfa.Cells(satirSayisi, sutunSayisi))
                            Else
                                kopyaAlani = kaynakSayfa.Range(kaynakSayfa.Cells(2, 1), kaynakSayfa.Cells(satirSayisi, sutunSayisi))
                            End If
                            kopyaAlani.Select()
                            kopyaAlani.Copy()
                            ' Example: the first file's two sheets ending at rows 12 and 8 fill
                            ' rows 1–12 and 13–20, both with their row 1; the second file's sheets
                            ' then start at row 21 without theirs.
                            hedefKitap.Worksheets(1).Cells(doluSayilari(1) + 1, 1).PasteSpecial(-4104)
                            doluSayilari(1) = hedefKitap.Worksheets(1).UsedRange.Row + hedefKitap.Worksheets(1).UsedRange.Rows.Count - 1
                        Next

                        ' Same per-file clearing as in StackRowsSheetBySheet, before the source
                        ' closes.
                        Clipboard.SetDataObject(DBNull.Value)
                        kaynakKitap.Close()
                        listView.Items(x).Checked = True
                    Next
                End If

                If Right(listView.Items(0).SubItems(2).Text, 5) = "" Then
                    uzanti = ""
                Else
                    uzanti = ""
                End If

                dia = New SaveFileDialog
                dia.Title = "Tablo kaydetme yeri"
                dia.FileName = ""
                dia.Filter = ""
                dia.InitialDirectory = folderPath
                dia.RestoreDirectory = True

                If dia.ShowDialog() = DialogResult.OK Then
                    If Dir(dia.FileName, FileAttribute.Normal) <> "" Then
                        Kill(dia.FileName)
                    End If
                    hedefKitap.SaveAs(dia.FileName)
                    hedefKitap.Close()
                    statusLabel.Text = ""
                    exceluygulama.Quit()
                    doluSayilari = Nothing
                    kopyaAlani = Nothing
                    kaynakSayfa = Nothing
                    hedefKitap = Nothing
                    kaynakKitap = Nothing
                    [in] = True
                Else
                    hedefKitap.SaveAs(folderPath & "" & uzanti)
                    hedefKitap.Close()
                    Kill(folderPath & "" & uzanti)
                    statusLabel.Text = ""
                    exceluygulama.Quit()
                    doluSayilari = Nothing
                    kopyaAlani = Nothing
                    kaynakSayfa = Nothing
                    hedefKitap = Nothing
                    kaynakKitap = Nothing
                    [in] = False
                End If
            Catch ex As Exception
                ' Excel closes the workbooks unsaved and quits, so no hidden instance stays behind.
                If exceluygulama IsNot Nothing Then
                    exceluygulama.DisplayAlerts = False
                    exceluygulama.Quit()
                End If
                doluSayilari = Nothing
                kopyaAlani = Nothing
                kaynakSayfa = Nothing
                hedefKitap = Nothing
                kaynakKitap = Nothing
                hataFormu = New Global.MyBox(ex.ToString(), "g_2")
                hataFormu.ShowDialog()
                ' Any exception ends the merge with False once the error dialog is closed.
                [in] = False
            End Try
            Return [in]
        End Function

        ''' <summary>
        ''' Same flow, but each source sheet's used block, row 1 included, is pasted to the right of
        ''' the previous block on the matching target sheet, so the files sit side by side in column
        ''' groups.
        ''' </summary>
        Public Function PlaceColumnsSideBySide(ByRef listView As ListView, folderPath As String, ByRef statusLabel As ToolStripStatusLabel, Optional ByVal sheetCount As Byte = 1) As Boolean

            Dim [in] As Boolean
            Dim doluSayilari() As Integer
            Dim exceluygulama, hedefKitap, kaynakKitap, kaynakSayfa, kopyaAlani As Object
            Dim dosyaYolu As String
            Dim uzanti As String
            Dim dia As SaveFileDialog
            Dim satirSayisi, sutunSayisi As Long
            Dim sayfaAdedi As Byte
            Dim sayfaNo As Long
            Dim x As Integer
            Dim hataFormu As Global.MyBox

            Try
                If Right(folderPath, 1) <> "\" Then folderPath = folderPath & "\"

                If sheetCount < 1 Then
                    [in] = False
                    Return [in]
                End If

                'excel uygulamasına baglantı
                exceluygulama = CreateObject("Excel.Application")
                'excel'de yeni workbook açıyor
                hedefKitap = exceluygulama.Workbooks.Add
                ' Here index n holds the last filled column of target sheet n, starting at 0, so
                ' the first block begins in column A.
                ReDim doluSayilari(sheetCount)

                For sayfaNo = 1 To sheetCount - hedefKitap.Worksheets.Count
                    hedefKitap.Worksheets.Add(hedefKitap.Worksheets(hedefKitap.Worksheets.Count))
                Next

                If listView.Items.Count >= 0 Then
                    For x = 0 To listView.Items.Count - 1
                        Application.DoEvents()
                        dosyaYolu = listView.Items(x).SubItems(4).Text
                        statusLabel.Text = "Dikkat: Mobil Analizler sekmesinde, " & CStr(x + 1) & " satırındaki " & listView.Items(x).SubItems(2).Text
                        kaynakKitap = exceluygulama.Workbooks.Open(dosyaYolu)
                        sayfaAdedi = IIf(kaynakKitap.Worksheets.Count < sheetCount, kaynakKitap.Worksheets.Count, sheetCount)

                        For sayfaNo = 1 To sayfaAdedi
                            kaynakSayfa = kaynakKitap.Worksheets(sayfaNo)
                            satirSayisi = kaynakSayfa.UsedRange.Row + kaynakSayfa.UsedRange.Rows.Count - 1
                            sutunSayisi = kaynakSayfa.UsedRange.Column + kaynakSayfa.UsedRange.Columns.Count - 1
                            kaynakSayfa.Activate()
                            ' Every file contributes from row 1, so each block keeps its own
                            ' header.
                            kopyaAlani = kaynakSayfa.Range(kaynakSayfa.Cells(1, 1), kaynakSayfa.Cells(satirSayisi, sutunSayisi))
                            kopyaAlani.Select()
                            kopyaAlani.Copy()
                            ' Pastes in row 1, one column to the right of the last filled column.
                            hedefKitap.Worksheets(sayfaNo).Cells(1, doluSayilari(sayfaNo) + 1).PasteSpecial(-4104)
                            ' Example: a first block ending at column D makes the value 4, so the
                            ' next file's block starts in column E.
                            doluSayilari(sayfaNo) = hedefKitap.Worksheets(sayfaNo).UsedRange.Column + hedefKitap.Worksheets(sayfaNo).UsedRange.Columns.Count - 1
                        Next

                        Clipboard.SetDataObject(DBNull.Value)
                        kaynakKitap.Close()
                        ' Ticking works as in the stacking methods, marking each merged file.
                        listView.Items(x).Checked = True
                    Next
                End If

                If Right(listView.Items(0).SubItems(2).Text, 5) = "" Then
                    uzanti = ""
                Else
                    uzanti = ""
                End If

                dia = New SaveFileDialog
                dia.Title = "Tablo kaydetme yeri"
                dia.FileName = ""
                dia.Filter = ""
                dia.InitialDirectory = folderPath
                dia.RestoreDirectory = True

                If dia.ShowDialog() = DialogResult.OK Then
                    If Dir(dia.FileName, FileAttribute.Normal) <> "" Then
                        Kill(dia.FileName)
                    End If
                    hedefKitap.SaveAs(dia.FileName)
                    hedefKitap.Close()
                    statusLabel.Text = ""
                    exceluygulama.Quit()
                    doluSayilari = Nothing
                    kopyaAlani = Nothing
                    kaynakSayfa = Nothing
                    hedefKitap = Nothing
                    kaynakKitap = Nothing
                    [in] = True
                Else
                    hedefKitap.SaveAs(folderPath & "" & uzanti)
                    hedefKitap.Close()
                    ' As in the other methods, the cancel path saves, closes and deletes the
                    ' workbook, then returns False.
                    Kill(folderPath & "" & uzanti)
                    statusLabel.Text = ""
                    exceluygulama.Quit()
                    doluSayilari = Nothing
                    kopyaAlani = Nothing
                    kaynakSayfa = Nothing
                    hedefKitap = Nothing
                    kaynakKitap = Nothing
                    [in] = False
                End If
            Catch ex As Exception
                ' Excel closes the workbooks unsaved and quits, so no hidden instance stays behind.
                If exceluygulama IsNot Nothing Then
                    exceluygulama.DisplayAlerts = False
                    exceluygulama.Quit()
                End If
                doluSayilari = Nothing
                kopyaAlani = Nothing
                kaynakSayfa = Nothing
                hedefKitap = Nothing
                kaynakKitap = Nothing
                hataFormu = New Global.MyBox(ex.ToString(), "g_2")
                hataFormu.ShowDialog()
                [in] = False
            End Try
            Return [in]
        End Function

    End Class
End Namespace
