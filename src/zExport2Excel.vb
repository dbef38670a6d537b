Option Compare Text

Imports Microsoft.Win32

Module zExport2Excel
    Public Enum MSApplications
        ACCESS
        EXCEL
        WORD
    End Enum

    ''' <summary>
    ''' Writes the grid's header texts to row 1 and cell values from row 2 down into a new EPPlus
    ''' workbook at XLfn, replacing any existing file. It returns False for an empty grid or on any
    ''' error, removing any file left behind after an error.
    ''' </summary>
    Public Function Export2Excel(DGV As DataGridView, XLfn As String, SheetName As String, Optional xlAuthor As String = "", Optional xlTitle As String = "") As Boolean
        Dim RC As Integer = 0
        Dim CC As Integer = 0
        Dim Errstr As String = ""
        Dim missingValue As Object = System.Reflection.Missing.Value
        Dim rows As Integer = DGV.RowCount - 1
        Dim cols As Integer = DGV.Columns.Count - 1

        ' RowCount of zero makes rows -1, so no file is created or deleted.
        If rows < 0 Then
            Return False
        End If

        Try
            ' Deleting first ensures the package starts from an empty workbook instead of opening
            ' the old file.
            If IO.File.Exists(XLfn) Then IO.File.Delete(XLfn)

            Dim file As New IO.FileInfo(XLfn)
            Using package As New OfficeOpenXml.ExcelPackage(file)
                Dim ws = package.Workbook.Worksheets.Add(SheetName)

                For CC = 0 To cols
                    ' Excel cells are 1-based, so grid column CC goes to sheet column CC+1, and
                    ' data row RC goes to sheet row RC+2 below the header.
                    ws.Cells(1, CC + 1).Value = DGV.Columns(CC).HeaderText
                Next
                ws.Row(1).Style.Font.Size = 12
                ws.Row(1).Style.Font.Bold = True
                ws.Row(1).Style.Font.Color.SetColor(Color.Blue)
                ws.Row(1).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                ws.Row(1).Style.Fill.BackgroundColor.SetColor(Color.Yellow)

                Dim CT As System.Type
                Dim TypeMatches As Boolean
                For RC = 0 To rows
                    For CC = 0 To cols
                        ' Null cells, such as those of a grid's new-row placeholder, are skipped
                        ' and stay blank. DBNull is not Nothing and falls through to the text
                        ' branch, where it becomes an empty string.
                        If DGV(CC, RC).Value Is Nothing Then Continue For
                        CT = DGV(CC, RC).Value.GetType
                        TypeMatches = (CT Is GetType(Date))
                        If TypeMatches Then
                            ws.Cells(RC + 2, CC + 1).Value = DGV(CC, RC).Value
                            ' A midnight time means a date-only value, so 5/3/2020 00:00 shows as
                            ' 05/03/2020. Any other time adds hours, minutes and seconds.
                            If CDate(DGV(CC, RC).Value).TimeOfDay = TimeSpan.Zero Then
                                ws.Cells(RC + 2, CC + 1).Style.Numberformat.Format = "dd/MM/yyyy"
                            Else
                                ws.Cells(RC + 2, CC + 1).Style.Numberformat.Format = "dd/MM/yyyy hh:mm:ss"
                            End If
                        Else
                            TypeMatches = (CT Is GetType(Single))
                            If TypeMatches Then
                                ws.Cells(RC + 2, CC + 1).Value = DGV(CC, RC).Value
                                ' Single and Double get a thousands separator and two decimals.
                                ' For example, 1234.5 displays as 1,234.50.
                                ws.Cells(RC + 2, CC + 1).Style.Numberformat.Format = "#,###,##0.00"
                            Else
                                TypeMatches = (CT Is GetType(Double))
                                If TypeMatches Then
                                    ws.Cells(RC + 2, CC + 1).Value = DGV(CC, RC).Value
                                    ws.Cells(RC + 2, CC + 1).Style.Numberformat.Format = "#,###,##0.00"
                                Else
                                    TypeMatches = (CT Is GetType(Int32))
                                    If TypeMatches Then
                                        ws.Cells(RC + 2, CC + 1).Value = DGV(CC, RC).Value
                                    Else
                                        ' Integer types and Decimal are stored as numbers with no
                                        ' explicit format.
                                        TypeMatches = (CT Is GetType(Long) OrElse CT Is GetType(Decimal) OrElse CT Is GetType(Short) OrElse CT Is GetType(Byte))
                                        If TypeMatches Then
                                            ws.Cells(RC + 2, CC + 1).Value = DGV(CC, RC).Value
                                        Else
                                            ' Any other type is written as text with apostrophes
                                            ' removed, so O'Neil becomes ONeil.
                                            ws.Cells(RC + 2, CC + 1).Value = DGV(CC, RC).Value.ToString.Replace("'", "")
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' Pumping messages per cell keeps the form responsive during large
                        ' exports, at the cost of speed.
                        Application.DoEvents()
                    Next
                Next
                ws.View.ShowGridLines = True
                ws.View.RightToLeft = True
                ws.View.ShowHeaders = True
                ws.Column(1).AutoFit()
                If xlAuthor = "" Then
                    package.Workbook.Properties.Author = "TELNERA"
                Else
                    package.Workbook.Properties.Author = xlAuthor
                End If
                If xlTitle = "" Then
                    package.Workbook.Properties.Title = "ExcelWorkSheet"
                Else
                    package.Workbook.Properties.Title = xlTitle
                End If

                ' --- Following fits columns up to the max number of columns
                For CC = 1 To cols + 1
                    ws.Column(CC).AutoFit()
                Next
                package.Save()
            End Using
            Return True
        Catch ex As Exception
            Errstr = ex.Message
            If IO.File.Exists(XLfn) Then IO.File.Delete(XLfn)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reports whether the ProgID key for the chosen Office application exists under
    ''' HKEY_CLASSES_ROOT. The application is not started, so a registered but broken install still
    ''' returns True.
    ''' </summary>
    Public Function MSAppsisInstalled(App As MSApplications) As Boolean
        Dim dotName As String
        Select Case App
            Case MSApplications.ACCESS
                dotName = "Access.Application"
            Case MSApplications.EXCEL
                dotName = "Excel.Application"
            Case MSApplications.WORD
                dotName = "Word.Application"
        End Select

        Dim oClassesRoot As RegistryKey = Registry.ClassesRoot
        ' Only the three enum members set dotName, and OpenSubKey returns Nothing when the key is
        ' absent, giving False.
        Dim oExcelKey As RegistryKey = oClassesRoot.OpenSubKey(dotName)
        oClassesRoot.Close()
        If oExcelKey IsNot Nothing Then
            oExcelKey.Close()
            Return True
        End If
        Return False
    End Function
End Module
