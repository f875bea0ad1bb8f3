' Serves as the print menu for the timetable data: most buttons store a layout code in the shared
' printNum, then either show PrintingOptions, where the grid or list is chosen, or prepare data,
' mostly through Myfileaction or Myfileaction2, and start the document. PrintOrPreview sends
' PrintDocument1 to the preview dialog or straight to the printer, depending on CheckBox1.
' BeginPrint splits PrintingOptions.DataGridView1 into page-sized pieces for the grid layouts and
' resets counters. PrintPage then draws one page per call in the branch for printNum and sets
' HasMorePages, and EndPrint resets the counters again. Progress between pages lives in form
' fields such as PageNumber, lineNum, nextColumn, staffOrRoomIndex and listcounter, and in Static
' locals of PrintPage. A job must therefore run its pages in order and leave those counters at
' their start values for the next job.
Imports System.Drawing.Printing
Public Class PrintingForm
    ''' <summary>
    ''' Position in printList shared by the list layouts 11, 12, 14 and 16; each of them advances it
    ''' one entry per line drawn and puts it back to 0 after its last page.
    ''' </summary>
    Dim listcounter As Integer = 0
    ''' <summary>
    ''' Position in printListstaff for layouts 90 and 9, and in printListRooms for layout 10;
    ''' layouts 90 and 10 reset it to 0 when their list is finished, and EndPrint does so for layout
    ''' 9.
    ''' </summary>
    Dim staffOrRoomIndex As Integer = 0
    ''' <summary>
    ''' Starts at 1 because the forms list (printNum 20) reads allprintforms at formNoteNumber - 1.
    ''' </summary>
    Dim formNoteNumber As Integer = 1
    ''' <summary>
    ''' Lines per page for the list layouts: the page's MarginBounds height divided by the font's
    ''' line height at 100 dpi. Each list layout stops about ten lines short of it.
    ''' </summary>
    Dim lPP As Integer = 0
    ''' <summary>
    ''' Page number printed in the headings. Each PrintPage branch adds one per page, and EndPrint
    ''' or the list layouts themselves set it back to 1.
    ''' </summary>
    Dim PageNumber As Integer = 1
    ''' <summary>
    ''' Common first heading line, built once in Load from the school name, the chosen timetable and
    ''' today's short date.
    ''' </summary>
    Dim stHeaderprint As String = ""
    ''' <summary>
    ''' Lines that fit on a page for the wrapped layouts 2, 3 and 9, recomputed on every page.
    ''' </summary>
    Dim linesPerPage As Integer = 0
    ''' <summary>
    ''' Line index on the current page for the wrapped layouts; it is set back to 0 at the start of
    ''' each following page.
    ''' </summary>
    Dim lineNum As Integer = 0
    ''' <summary>
    ''' Text of the entry being wrapped in layouts 2, 3 and 9; line holds the copy whose words are
    ''' split and measured.
    ''' </summary>
    Dim PrintText As String = ""
    Dim line As String = ""
    ''' <summary>
    ''' Next grid column to turn into an entry in layouts 2 and 3; 0 is read as 1, so column 0 is
    ''' never printed as an entry.
    ''' </summary>
    Dim nextColumn As Integer = 0
    ''' <summary>
    ''' Vertical position of the last wrapped line drawn. Layouts 2 and 3 use it to draw a separator
    ''' under the previous entry, and layout 15 uses it as its own running position.
    ''' </summary>
    Dim yPos As Single = 0
    Private Sub PrintingForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the saved "Use Print Preview" choice, which PrintOrPreview reads to choose between
        ' preview and direct print.
        CheckBox1.Checked = My.Settings._id7_check
        stHeaderprint = My.Settings.SchoolName & " : " & timetableselected & " : TimeTabler :  " & Now.ToString("d")
        Button18.Text = "Teacher Allotment"
        ' Mono's print preview leaves its Print button without an action: PrintFromPreview sends the
        ' document to the printer, and EndPrint then closes the preview.
        PrintFromPreview(PrintPreviewDialog1, PrintDocument1)
    End Sub
    Private Sub Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' generalflag records where the menu was opened from. 20 returns to TimeTablerTools with
        ' no list selection and closes Maintt; 21 returns to dailyorgChoice.
        If generalflag = 20 Then
            TimeTablerTools.Show()
            TimeTablerTools.ListBox1.SelectedIndex = -1
            Maintt.Close()
        Else
            If generalflag = 21 Then
                dailyorgChoice.Show()
                ShowMaintt()
            End If
        End If
        ' Both shared values are cleared on every exit through this button, so the next opening
        ' starts with no flag and no selected timetable.
        generalflag = 0
        timetableselected = ""
        Me.Close()
    End Sub
    ''' <summary>
    ''' The layouts 1, 2, 3, 4, 6, 7 and 8 only record their code here and hand over to
    ''' PrintingOptions. The PrintPage branches for these codes read PrintingOptions' DataGridView1
    ''' and ListBox1. This form is hidden, not closed, so its PrintDocument1 and counters remain.
    ''' </summary>
    Private Sub DailyTimeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        printNum = 1
        PrintingOptions.Show()
        Me.Hide()
    End Sub
    Private Sub AllStaff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        printNum = 2
        PrintingOptions.Show()
        Me.Hide()
    End Sub
    Private Sub AllRooms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        printNum = 3
        PrintingOptions.Show()
        Me.Hide()
    End Sub
    Private Sub YardDuty(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        printNum = 4
        PrintingOptions.Show()
        Me.Hide()
    End Sub
    Private Sub Formstimetable(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        printNum = 6
        PrintingOptions.Show()
        Me.Hide()
    End Sub
    Private Sub StaffTimeTable(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        printNum = 7
        PrintingOptions.Show()
        Me.Hide()
    End Sub
    Private Sub RoomTimetable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        printNum = 8
        PrintingOptions.Show()
        Me.Hide()
    End Sub
    Private Sub Staff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Myfileaction runs before PrintOrPreview so whatever it prepares is in place before the first
        ' page is drawn.
        Myfileaction(126)
        ' Code 90, not 9, selects the unwrapped staff list branch in PrintPage, which draws
        ' printListstaff one entry per line under the mytxt heading.
        printNum = 90
        PrintOrPreview()
    End Sub
    Private Sub Rooms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Myfileaction2(65)
        ' Code 10 draws printListRooms one entry per line, indented 30 units past the left margin.
        printNum = 10
        PrintOrPreview()
    End Sub
    Private Sub Subjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Myfileaction(127)
        ' Code 11 draws printList one entry per line through the shared listcounter.
        printNum = 11
        PrintOrPreview()
    End Sub
    Private Sub TabledBlocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        printNum = 12
        ' Myfileaction2(0) reads the blocks from Maintt, which an Exit of PrintingOptions closes.
        Maintt.Show()
        MainHider()
        ' BringToFront puts this form back above Maintt once Maintt has been shown.
        BringToFront()
        Myfileaction2(0)
        ' Myfileaction(1291) runs after the blocks are read from Maintt and before the document
        ' starts; code 12 then draws printList through listcounter.
        Myfileaction(1291)
        PrintOrPreview()
    End Sub
    Private Sub Defaultblocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Myfileaction(129)
        ' Code 14 uses the same one-line-per-entry printList layout as 11, 12 and 16.
        printNum = 14
        PrintOrPreview()
    End Sub
#Region "Print preview required for these"
    Private Sub DailyChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' The document is printed or previewed only when today's change file exists.
        printNum = 15
        '======================================================
        Dim numday As Integer
        numday = DateTime.Now.DayOfYear
        ' Today's change file is named after the day of the year, so day 45 gives 45C.txt, inside
        ' the Globals folder for daylyorg under mypath.
        Dim mychangefile As String = mypath + "\" + constfoldername + "\Globals\" + daylyorg + "\" + numday.ToString + "C.txt"
        If My.Computer.FileSystem.FileExists(mychangefile) Then
            ' For code 15, BeginPrint runs Myfileaction2(200) before the first page, and PrintPage
            ' then draws TempListC.
            PrintOrPreview()
        Else
            MsgBox("Today no absences recorded")
        End If
    End Sub
    Private Sub AllClasses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ' Code 16 is another printList layout, indented 20 units.
        printNum = 16
        Myfileaction(1292)
        PrintOrPreview()
    End Sub
    Private Sub TeachersAllotNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Myfileaction2(12)
        printNum = 18
        ' This report always opens the preview, whatever CheckBox1 holds, and does not go through
        ' PrintOrPreview.
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()
    End Sub
    Private Sub AllformsToprint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        printNum = 20
        ' Code 20 draws allprintforms; BeginPrint sets formNoteNumber back to 1 for each job.
        Myfileaction2(60)
        PrintOrPreview()
    End Sub
#End Region
#Region "Printer Setup"
    Private Sub PrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' The dialog opens on the document's current printer, and only OK copies the choice back,
        ' so Cancel leaves the document's printer unchanged.
        PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        End If
    End Sub
    Public ReadOnly Property DefaultPrinterName() As String
        Get
            ' A new PrinterSettings starts out on the system default printer, so its PrinterName
            ' is the default printer's name; any exception while reading it gives an empty string.
            Dim oPS As New System.Drawing.Printing.PrinterSettings
            Try
                DefaultPrinterName = oPS.PrinterName
            Catch ex As System.Exception
                DefaultPrinterName = String.Empty
            Finally
                oPS = Nothing
            End Try
        End Get
    End Property
#End Region
    'Main routine to decide what is printed========================================================================================================
    Dim printCount As Integer
    ''' <summary>
    ''' True when the document's default page settings are landscape; BeginPrint sets it and uses it
    ''' to choose the grid page size.
    ''' </summary>
    Dim orientflag As Boolean
    ''' <summary>
    ''' Runs once per job, before the first PrintPage. It counts the job, fixes zero margins with
    ''' the origin at them and notes the orientation. For the grid layouts it also splits
    ''' DataGridView1 into pages, and several layouts get their counters reset at its end.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Dim PersonalLicense As Boolean = True
        ' printCount counts jobs since the preview opened. EndPrint closes the preview when the
        ' count reaches 2, and the preview's Closing handler sets it back to 0.
        printCount += 1
        Dim lMaxWidth As Integer = 0
        Dim lMaxHeight As Integer = 0
        ' With OriginAtMargins on and all margins 0, drawing coordinates start at the page corner,
        ' and MarginBounds in PrintPage covers the whole page.
        PrintDocument1.OriginAtMargins = True
        PrintDocument1.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
        If PrintDocument1.DefaultPageSettings.Landscape Then
            orientflag = True
        Else
            orientflag = False
        End If
        ' The grid layouts 1, 4, 6, 7 and 8 need the page map in pages. It is rebuilt for every
        ' job, so changes to the grid or to the page settings since the last job are picked up.
        If printNum = 1 Or printNum = 4 Or printNum = 6 Or printNum = 7 Or printNum = 8 Then '-We have to print pages
            PrintDocument1.OriginAtMargins = True
            PrintDocument1.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
            pages = New Dictionary(Of Integer, PageDetails)
            ' PersonalLicense is always True, so a landscape page uses the fixed 1200 by 850 grid
            ' area, and a portrait page uses the printable area, 20 units short in height. For
            ' example, a portrait printable area of 827 by 1169 gives 827 wide and 1149 tall.
            Select Case orientflag
                Case PersonalLicense
                    lMaxWidth = 1200
                    lMaxHeight = 850

                Case Else
                    ' Mono leaves PrintableArea empty; the page, with the zero margins above, is used.
                    Dim area As RectangleF = PrintDocument1.DefaultPageSettings.PrintableArea
                    If area.IsEmpty Then area = PrintDocument1.DefaultPageSettings.Bounds
                    lMaxWidth = area.Width
                    lMaxHeight = area.Height - 20
            End Select

            ' This will calculate maxPagesWide, and the starting and ending columns for each page.
            Dim currentPage As Integer = 0
            ' Column pass: columns join the current page while the running width, starting from
            ' the row header width, stays below lMaxWidth. For example, take a 50 row header,
            ' three 400 wide columns and a 1200 limit. The running width reaches 450 and 850, then
            ' 1250 fails, so page 0 holds 2 columns and page 1 starts at column 2 with one.
            Dim currentColumnCount As Integer = 0
            Dim currentWidth As Integer = PrintingOptions.DataGridView1.RowHeadersWidth
            pages.Add(currentPage, New PageDetails)
            For Each column As DataGridViewColumn In PrintingOptions.DataGridView1.Columns
                ' Hidden columns get the least width a column allows (below it the setter throws),
                ' so they add next to nothing to the running width below.
                If Not column.Visible Then column.Width = column.MinimumWidth
            Next

            For i As Integer = 0 To PrintingOptions.DataGridView1.Columns.Count - 1
                If currentWidth + PrintingOptions.DataGridView1.Columns(i).Width < lMaxWidth Then
                    currentWidth += PrintingOptions.DataGridView1.Columns(i).Width
                    currentColumnCount += 1
                Else
                    ' A visible column that does not fit closes the page with its count and opens
                    ' the next page at that column. A hidden column that does not fit is neither
                    ' counted nor starts a page, and the running width stays as it was.
                    If PrintingOptions.DataGridView1.Columns(i).Visible Then
                        pages(currentPage) = New PageDetails With {
                        .columns = currentColumnCount,
                        .rows = 0,
                        .startCol = pages(currentPage).startCol
                    }
                        currentWidth = PrintingOptions.DataGridView1.RowHeadersWidth + PrintingOptions.DataGridView1.Columns(i).Width
                        currentColumnCount = 1
                        currentPage += 1
                        pages.Add(currentPage, New PageDetails With {.startCol = i})
                    End If
                End If
                ' The last column closes the open page, which still has 0 columns; when every
                ' column fits on one page, this is what gives page 0 its count.
                If (i = PrintingOptions.DataGridView1.Columns.Count - 1) AndAlso (pages(currentPage).columns = 0) Then
                    pages(currentPage) = New PageDetails With {
                    .columns = currentColumnCount,
                    .rows = 0,
                    .startCol = pages(currentPage).startCol
                }
                End If
            Next
            ' Keys run from 0 with no gaps, so the largest key plus one is the number of pages
            ' across.
            maxPagesWide = pages.Keys.Max + 1

            ' This will calculate maxPagesTall, and the starting and ending rows for each page.
            currentPage = 0
            ' Row pass: rows fill a band of pages until the running height, starting from the
            ' column header height, would reach lMaxHeight. The last grid row is left out of the
            ' count.
            Dim currentRowCount As Integer = 0
            Dim currentHeight As Integer = PrintingOptions.DataGridView1.ColumnHeadersHeight
            For i As Integer = 0 To PrintingOptions.DataGridView1.Rows.Count - 2
                ' For example, with a 40 high header, 22 high rows and an 850 limit, 36 rows reach
                ' 832 and the 37th would make 854. The band then ends with 36 rows, and the next
                ' band starts at that row with a height of 62.
                If currentHeight + PrintingOptions.DataGridView1.Rows(i).Height < lMaxHeight Then
                    currentHeight += PrintingOptions.DataGridView1.Rows(i).Height
                    currentRowCount += 1
                Else

                    ' The full band gets its row count on each page across it, and all of them
                    ' take the start row of the band's first page.
                    pages(currentPage) = New PageDetails With {
                    .columns = pages(currentPage).columns,
                    .rows = currentRowCount,
                    .startCol = pages(currentPage).startCol,
                    .startRow = pages(currentPage).startRow
                }
                    For col = 1 To maxPagesWide - 1
                        pages(currentPage + col) = New PageDetails With {
                        .columns = pages(currentPage + col).columns,
                        .rows = currentRowCount,
                        .startCol = pages(currentPage + col).startCol,
                        .startRow = pages(currentPage).startRow
                    }
                    Next
                    ' The next band gets maxPagesWide new keys. Each copies the column split of
                    ' the first band's pages and starts at row i, so keys run band by band: band
                    ' times maxPagesWide plus the page across.
                    currentPage += maxPagesWide
                    For col = 0 To maxPagesWide - 1
                        pages.Add(currentPage + col, New PageDetails With {
                        .columns = pages(col).columns,
                        .rows = 0,
                        .startCol = pages(col).startCol,
                        .startRow = i
                    })
                    Next
                    currentHeight = PrintingOptions.DataGridView1.ColumnHeadersHeight + PrintingOptions.DataGridView1.Rows(i).Height
                    currentRowCount = 1
                End If
                ' At the last counted row, pages of the current band that still have 0 rows get
                ' the rows counted so far. With no rows to count, the loop never runs and every
                ' page keeps 0 rows.
                If (i = PrintingOptions.DataGridView1.Rows.Count - 2) Then
                    For col = 0 To maxPagesWide - 1
                        If (pages(currentPage + col).rows = 0) Then
                            pages(currentPage + col) = New PageDetails With {
                            .columns = pages(currentPage + col).columns,
                            .rows = currentRowCount,
                            .startCol = pages(currentPage + col).startCol,
                            .startRow = pages(currentPage + col).startRow
                        }
                        End If
                    Next
                End If
            Next
            ' Every band has the same number of pages, so integer division of the page count by
            ' maxPagesWide gives the number of bands.
            maxPagesTall = pages.Count \ maxPagesWide
        End If

        ' The per-layout steps below start each job's counters. Layout 15 loads its changes here,
        ' so they are in place before its first page is drawn.
        If printNum = 2 Then
            PageNumber = 1
            lineNum = 0
            nextColumn = 0
        End If
        If printNum = 8 Then
            yPos = 50
        End If
        If printNum = 4 Then
            yPos = 0
        End If
        If printNum = 9 Then
            PageNumber = 1
            lineNum = 0
            nextColumn = 0
        End If
        If printNum = 15 Then
            Myfileaction2(200)
        End If
        If printNum = 20 Then
            formNoteNumber = 1
        End If
    End Sub
    ''' <summary>
    ''' Runs after the last page of each job, including each preview render. It puts the counters of
    ''' the layouts back to their start values, so the next job begins at page 1 and at the first
    ''' entry.
    ''' </summary>
    Private Sub PrintDocument1_EndPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        GC.Collect()
        If printNum = 1 Or printNum = 6 Or printNum = 7 Or printNum = 8 Or printNum = 15 Then
            PageNumber = 1
            lineNum = 0
            yPos = 0
            nextColumn = 0
        End If
        If printNum = 2 Then
            PageNumber = 1
            lineNum = 0
            yPos = 0
            nextColumn = 0
        End If
        If printNum = 3 Then
            PageNumber = 1
            lineNum = 0
            yPos = 0
            nextColumn = 0
        End If
        If printNum = 4 Then
            PageNumber = 1
            lineNum = 0
            yPos = 0
            nextColumn = 0
        End If
        ' Layout 9 also gets staffOrRoomIndex reset here, because its own branch does not reset it
        ' after the last page.
        If printNum = 9 Then
            PageNumber = 1
            lineNum = 0
            staffOrRoomIndex = 0
            yPos = 0
            nextColumn = 0
        End If
        ' Layout 20 only needs its page number reset here; BeginPrint resets formNoteNumber.
        If printNum = 20 Then
            PageNumber = 1
        End If
        ' A second job, such as printing from inside the preview after it has rendered, closes the
        ' preview dialog and restarts the count. Jobs printed with no preview open are not counted,
        ' as closing the never-shown dialog would dispose it.
        If Not PrintPreviewDialog1.Visible Then printCount = 0
        ' For example, the preview's render counts 1 and a print started from inside the preview
        ' counts 2, which closes the preview.
        If printCount = 2 Then
            PrintPreviewDialog1.Close()
            printCount = 0
        End If
    End Sub
#Region "PrintPage"
    ''' <summary>
    ''' Called once per page. It sets the drawing bounds and draws the watermark when unlicensed,
    ''' then runs the branch for printNum. That branch draws one page, keeps its place in fields or
    ''' Static locals, and sets e.HasMorePages to ask for another call. On Mono printing, the 0.72
    ''' scale maps hundredths of an inch to points, so 100 units become 72 points, one inch.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono's printer places text in points whatever the page unit, while lines follow it: both
        ' are drawn in points, scaled to hundredths of an inch. Line heights are therefore taken at
        ' 100 dpi (hundredths of an inch) rather than from the Graphics.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not PrintDocument1.PrintController.IsPreview Then e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.Transform = New Drawing2D.Matrix(0.72, 0, 0, 0.72, 0, 0)
        'Paper margins
        ' Mono leaves PrintableArea empty; the margin bounds, the whole page with the zero margins
        ' of BeginPrint, are used in its place (Mono's PageBounds stays portrait on a landscape page).
        Dim area As RectangleF = e.PageSettings.PrintableArea
        If area.IsEmpty Then area = e.MarginBounds
        ' Drawing bounds are 10 in from the left, 20 in from the right, 60 below the top for the
        ' headings and 30 above the bottom. For example, an 850 by 1100 area at the page corner
        ' gives 10, 830, 60 and 1070, and a printable height of 1010.
        Dim marginLeft As Single = area.Left + 10
        Dim marginRight As Single = area.Right - 20
        Dim marginTop As Single = area.Top + 60
        Dim marginBottom As Single = area.Bottom - 30
        Dim printableHeight As Single = marginBottom - marginTop

        ' Unlicensed copies get the same light gray text at three heights around half the
        ' printable height. It is drawn before the content, so the content lies on top of it.
        If Not IsLicensed() Then
            Dim f As New Font("Comic Sans MS", 40, FontStyle.Bold)
            Dim myText As String = My.Settings._rst400 + vbNewLine + My.Settings._tm3 + vbNewLine + My.Settings._ootz + vbNewLine + DateTime.Now.ToString("yyyy-MM-dd HH:mm")
            e.Graphics.DrawString(myText, f, Brushes.LightGray, marginLeft + 40, printableHeight / 2 - 450)
            e.Graphics.DrawString(myText, f, Brushes.LightGray, marginLeft + 40, printableHeight / 2 - 100)
            e.Graphics.DrawString(myText, f, Brushes.LightGray, marginLeft + 40, printableHeight / 2 + 200)

        End If
        'Font for all timetables
        Dim printFont As Font = New Font("Courier New", 10, GraphicsUnit.Point)
        ' The line from p1 to p2 is a rule across the top margin, drawn by layouts 2 and 3.
        Dim myPen As New Pen(Color.Black, 1)
        Dim p1, p2 As Point
        p1 = New Point(marginLeft, marginTop)
        p2 = New Point(marginRight, marginTop)
        '_________________________________________________________________________
        Static nextChar As Single = 0
        ' These Static locals keep their values between pages and between jobs. nextWord is the
        ' index of the next word of the entry being wrapped, or -1 when a new entry must be
        ' fetched, and nextChar is the horizontal position for the next word.
        Static words() As String
        Static nextWord As Single = -1
        '============================================================================================  
        If printNum = 1 Then
            'Print the daily timetable
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 40, New StringFormat)
            e.Graphics.DrawString("Daily Timetable:  " & dayToPrint, printFont, Brushes.Black, marginLeft, marginTop - 10, New StringFormat)
        End If
        If printNum = 4 Then
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString("Yard Duty Roster to print: Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            ' The item selected in PrintingOptions.ListBox1 names the day, class, staff member or
            ' room on every page of these layouts, so a selection must exist before printing.
            e.Graphics.DrawString("Day: " & PrintingOptions.ListBox1.SelectedItem.ToString, printFont, Brushes.Black, marginLeft, marginTop + 20, New StringFormat)
        End If
        If printNum = 6 Then
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString("Class timetable to print:  Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("Class: " & PrintingOptions.ListBox1.SelectedItem.ToString, printFont, Brushes.Black, marginLeft, marginTop + 20, New StringFormat)
        End If
        If printNum = 7 Then
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString("Staff timetable to print:  Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("Staff: " & PrintingOptions.ListBox1.SelectedItem.ToString, printFont, Brushes.Black, marginLeft, marginTop + 20, New StringFormat)
        End If
        If printNum = 8 Then
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString("Room timetable to print:  Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("Room: " & PrintingOptions.ListBox1.SelectedItem.ToString, printFont, Brushes.Black, marginLeft, marginTop + 20, New StringFormat)
        End If
        'Landscape Print________________________________________________________
        If printNum = 1 Then
            ' Print the rows. The grid layouts draw their cells unclipped (NoClip): Mono's printer
            ' output drops text drawn into a clipping rectangle.
            Dim cellRect As Rectangle = New Rectangle(20, 20, PrintDocument1.DefaultPageSettings.PrintableArea.Width, 0)
            Dim sf As New StringFormat With {
                .Alignment = StringAlignment.Center,
                .LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoClip}
            sf.Alignment = StringAlignment.Near
            ' In the grid layouts, y holds the horizontal and x the vertical position. cellRect
            ' has height 0, so its Bottom is 20.
            Dim y As Integer = 50
            Dim x As Integer = cellRect.Bottom
            Dim cellBox As Rectangle
            ' currentPage survives between calls, so each PrintPage call resumes at the next page
            ' of the map; the last page sets it back to 0 for the next job.
            Static currentPage As Integer = 0
            For pageIndex As Integer = currentPage To pages.Count - 1
                cellBox = New Rectangle(y, x, PrintingOptions.DataGridView1.RowHeadersWidth, PrintingOptions.DataGridView1.ColumnHeadersHeight)
                ' Create New Row
                x = x + PrintingOptions.DataGridView1.ColumnHeadersHeight
                y = y + cellBox.Width
                x = cellRect.Bottom
                ' Each page starts its rows at 20 plus the column header height less 100, and each
                ' row starts 12 units left of the row header width.
                x = cellRect.Bottom + PrintingOptions.DataGridView1.ColumnHeadersHeight - 100
                'Create new header
                Dim row As Integer = 0
                ' Grid rows 0 and 1 are drawn at the top of every page as headings, over that
                ' page's own columns. An error while drawing them is shown in a message box, and
                ' the next row is tried.
                Do While (row < 2)
                    y = -12 + PrintingOptions.DataGridView1.RowHeadersWidth
                    Try
                        'Print header
                        For colHeader As Integer = pages(pageIndex).startCol To pages(pageIndex).startCol + pages(pageIndex).columns - 1
                            ' Each cell is a box as wide as its column and as tall as its row,
                            ' with the value drawn inside it.
                            cellBox = New Rectangle(y, x, PrintingOptions.DataGridView1.Columns(colHeader).Width, PrintingOptions.DataGridView1.Rows(row).Height)
                            e.Graphics.DrawRectangle(Pens.Black, cellBox)
                            e.Graphics.DrawString(PrintingOptions.DataGridView1(colHeader, row).Value, PrintingOptions.DataGridView1.Font, Brushes.Black, cellBox, sf)
                            y = y + PrintingOptions.DataGridView1.Columns(colHeader).Width
                        Next
                        x = x + PrintingOptions.DataGridView1.Rows(row).Height
                    Catch ex As Exception
                        MessageBox.Show(ex.ToString)
                    End Try
                    row += 1
                Loop
                ' Print all subsequent columns
                For myRow As Integer = pages(pageIndex).startRow To pages(pageIndex).startRow + pages(pageIndex).rows - 1
                    ' Dont print the header row (we did it above)
                    If (myRow <= 1) Then
                    Else
                        y = -12 + PrintingOptions.DataGridView1.RowHeadersWidth
                        For col As Integer = pages(pageIndex).startCol To pages(pageIndex).startCol + pages(pageIndex).columns - 1
                            cellBox = New Rectangle(y, x, PrintingOptions.DataGridView1.Columns(col).Width, PrintingOptions.DataGridView1.Rows(myRow).Height)
                            e.Graphics.DrawRectangle(Pens.Black, cellBox)
                            e.Graphics.DrawString(PrintingOptions.DataGridView1(col, myRow).Value, PrintingOptions.DataGridView1.Font, Brushes.Black, cellBox, sf)
                            y = y + PrintingOptions.DataGridView1.Columns(col).Width
                        Next
                        x = x + PrintingOptions.DataGridView1.Rows(myRow).Height
                    End If
                Next

                ' Pages are taken in key order, band by band, one page per call. A page that is
                ' not the last stores the next index and asks for another call.
                If pageIndex <> pages.Count - 1 Then
                    currentPage = pageIndex + 1
                    e.HasMorePages = True

                    PageNumber += 1
                    Exit Sub
                End If
                ' Resetting currentPage to 0.
                currentPage = 0
            Next
        End If

        'Print all the staff=========================================================
        If printNum = 2 Then
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            If PrintingOptions.RadioButton1.Checked Then
                e.Graphics.DrawString("Staff On:   Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            End If
            If PrintingOptions.RadioButton2.Checked Then
                e.Graphics.DrawString("Staff Off:   Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            End If
            e.Graphics.DrawString(PrintingOptions.ListBox1.SelectedItem.ToString, printFont, Brushes.Black, marginLeft, marginTop + 20, New StringFormat)
            e.Graphics.DrawLine(myPen, p1, p2)
            ' Lines that fit between the first line, 40 below the top margin, and the bottom margin.
            ' For example, (1000 - 40) / 15.7 gives 61, and the loop below draws lines 0 to 60.
            linesPerPage = Int((printableHeight - 40) / printFont.GetHeight(100))
            While lineNum < linesPerPage
                ' A new entry is built from the column's heading in grid row 1 plus GetTeacher for
                ' that column. Once past the last column the sub returns with HasMorePages at its
                ' default False, which ends the job.
                If (nextWord = -1) Then
                    If nextColumn > PrintingOptions.DataGridView1.Columns.Count - 1 Then Exit Sub
                    If (nextColumn = 0) Then nextColumn = 1
                    PrintText = PrintingOptions.DataGridView1(nextColumn, 1).Value.ToString
                    PrintText += "   " + GetTeacher(nextColumn)
                    nextColumn += 1
                    line = PrintText
                    ' A rule is drawn one font height below the last line drawn, separating
                    ' entries; it is skipped while yPos is still at the 0 that EndPrint leaves.
                    If yPos > 30 Then e.Graphics.DrawLine(System.Drawing.Pens.Black, marginLeft + 40, ((yPos) + printFont.Height), marginRight, (yPos) + printFont.Height)
                    If (line Is Nothing) Then Exit While
                    nextChar = marginLeft + 40
                    words = line.Split()
                    nextWord = 0
                End If
                yPos = marginTop + 40 + (lineNum * printFont.GetHeight(100))
                While (nextWord < words.Length)
                    Dim oneword As String
                    Dim wordsize As SizeF
                    oneword = (words(nextWord) + " ")
                    ' The trailing space is measured too: Mono leaves it out, running the words together.
                    wordsize = e.Graphics.MeasureString(oneword, printFont, New PointF, New StringFormat(StringFormatFlags.MeasureTrailingSpaces))
                    ' Words that no longer fit move to the next line. nextWord keeps its value, so
                    ' the same word is tried again there.
                    If wordsize.Width + nextChar <= marginRight Then
                        e.Graphics.DrawString(oneword, printFont, Brushes.Black, New Point(nextChar, yPos))
                        nextChar += wordsize.Width
                        nextWord += 1
                    Else
                        nextChar = (marginLeft + 40)
                        Exit While
                    End If
                End While
                ' A fully drawn entry sets nextWord to -1, so the next line fetches a new entry. A
                ' partly drawn entry keeps its index and continues on the next line, or on the
                ' next page if this was the last line.
                If (nextWord = words.Length) Then nextWord = -1
                lineNum += 1
            End While
            If (Not (line Is Nothing)) Then
                e.HasMorePages = True
                PageNumber += 1
                ' The next page starts again at its first line, and nextColumn and nextWord carry on
                ' from where this page stopped.
                lineNum = 0
            Else
                e.HasMorePages = False
            End If
        End If
        ' Uses the same wrapped layout as 2, with room entries from GetRooms and its own headings;
        ' the end of the grid columns ends the job in the same way.
        If printNum = 3 Then 'All rooms
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            If PrintingOptions.RadioButton1.Checked Then e.Graphics.DrawString("Rooms Taken:   Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            If PrintingOptions.RadioButton2.Checked Then e.Graphics.DrawString("Rooms Free:   Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawLine(myPen, p1, p2)
            e.Graphics.DrawString(PrintingOptions.ListBox1.SelectedItem.ToString, printFont, Brushes.Black, marginLeft, marginTop + 20, New StringFormat)
            e.Graphics.DrawLine(myPen, p1, p2)
            linesPerPage = Int((printableHeight - 40) / printFont.GetHeight(100))
            While lineNum < linesPerPage
                If (nextWord = -1) Then
                    If nextColumn > PrintingOptions.DataGridView1.Columns.Count - 1 Then Exit Sub
                    If (nextColumn = 0) Then nextColumn = 1
                    PrintText = PrintingOptions.DataGridView1(nextColumn, 1).Value.ToString
                    PrintText += "   " + GetRooms(nextColumn)
                    nextColumn += 1
                    line = PrintText
                    If yPos > 30 Then e.Graphics.DrawLine(System.Drawing.Pens.Black, marginLeft + 40, ((yPos) + printFont.Height), marginRight, (yPos) + printFont.Height)
                    If (line Is Nothing) Then Exit While
                    nextChar = marginLeft + 40
                    words = line.Split()
                    nextWord = 0
                End If
                yPos = marginTop + 40 + (lineNum * printFont.GetHeight(100))
                While (nextWord < words.Length)
                    Dim oneword As String
                    Dim wordsize As SizeF
                    oneword = (words(nextWord) + " ")
                    ' The trailing space is measured too: Mono leaves it out, running the words together.
                    wordsize = e.Graphics.MeasureString(oneword, printFont, New PointF, New StringFormat(StringFormatFlags.MeasureTrailingSpaces))
                    ' A word that does not fit moves to the next line and is tried again there.
                    If wordsize.Width + nextChar <= marginRight Then
                        e.Graphics.DrawString(oneword, printFont, Brushes.Black, New Point(nextChar, yPos))
                        nextChar += wordsize.Width
                        nextWord += 1
                    Else
                        nextChar = (marginLeft + 40)
                        Exit While
                    End If
                End While
                If (nextWord = words.Length) Then nextWord = -1
                lineNum += 1
            End While
            If (Not (line Is Nothing)) Then
                e.HasMorePages = True
                PageNumber += 1
                lineNum = 0
            Else
                e.HasMorePages = False
            End If
        End If
        ' Yard duty grid: drawn like layout 7 but with no repeated heading rows. Each page draws
        ' its rows and columns from the page map and resumes at currentPage4.
        If (printNum = 4) Then
            Dim cellRect As Rectangle = New Rectangle(20, 20, PrintDocument1.DefaultPageSettings.PrintableArea.Width, 0)
            Dim sf2 As New StringFormat With {
                .Alignment = StringAlignment.Center,
                .LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoClip}
            sf2.Alignment = StringAlignment.Near
            Dim y As Integer = 50
            Dim x As Integer = cellRect.Bottom
            Dim cellBox As Rectangle
            Static currentPage4 As Integer = 0
            For pageIndex = currentPage4 To pages.Count - 1
                cellBox = New Rectangle(y, x, PrintingOptions.DataGridView1.RowHeadersWidth, PrintingOptions.DataGridView1.ColumnHeadersHeight)
                ' Create New Row
                x = x + PrintingOptions.DataGridView1.ColumnHeadersHeight
                y = y + cellBox.Width
                x = cellRect.Bottom
                x = cellRect.Bottom + PrintingOptions.DataGridView1.ColumnHeadersHeight - 100
                'Print all subsequent columns
                For myRow As Integer = pages(pageIndex).startRow To pages(pageIndex).startRow + pages(pageIndex).rows - 1
                    y = -12 + PrintingOptions.DataGridView1.RowHeadersWidth
                    For col As Integer = pages(pageIndex).startCol To pages(pageIndex).startCol + pages(pageIndex).columns - 1
                        cellBox = New Rectangle(y, x, PrintingOptions.DataGridView1.Columns(col).Width, PrintingOptions.DataGridView1.Rows(myRow).Height)
                        e.Graphics.DrawRectangle(Pens.Black, cellBox)
                        e.Graphics.DrawString(PrintingOptions.DataGridView1(col, myRow).Value, PrintingOptions.DataGridView1.Font, Brushes.Black, cellBox, sf2)
                        y = y + PrintingOptions.DataGridView1.Columns(col).Width
                    Next
                    x = x + PrintingOptions.DataGridView1.Rows(myRow).Height
                Next
                If pageIndex <> pages.Count - 1 Then
                    currentPage4 = pageIndex + 1
                    e.HasMorePages = True
                    PageNumber += 1
                    Exit Sub
                End If
                ' Resetting currentPage to 0.
                currentPage4 = 0
            Next

        End If
        ' Class grid: cells are left aligned and centered vertically, each row starts at the row
        ' header width, and a cell whose value is Nothing prints as empty text.
        If (printNum = 6) Then
            'Print the timetable
            Dim cellRect As Rectangle = New Rectangle(20, 20, PrintDocument1.DefaultPageSettings.PrintableArea.Width, 0)
            Dim sf As New StringFormat With {
                    .Alignment = StringAlignment.Near,
                    .LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoClip}
            Dim y As Integer = 50
            Dim x As Integer = cellRect.Y + PrintingOptions.DataGridView1.ColumnHeadersHeight
            Dim cellBox As Rectangle
            ' currentPage6 resumes the page map on the next call and returns to 0 once the last
            ' page is drawn.
            Static currentPage6 As Integer = 0
            For pageIndex = currentPage6 To pages.Count - 1
                For myRow As Integer = pages(pageIndex).startRow To pages(pageIndex).startRow + pages(pageIndex).rows - 1
                    y = PrintingOptions.DataGridView1.RowHeadersWidth
                    For col As Integer = pages(pageIndex).startCol To pages(pageIndex).startCol + pages(pageIndex).columns - 1
                        cellBox = New Rectangle(y, x, PrintingOptions.DataGridView1.Columns(col).Width, PrintingOptions.DataGridView1.Rows(myRow).Height)
                        e.Graphics.DrawRectangle(Pens.Black, cellBox)
                        Dim value As String = ""
                        Dim cell As DataGridViewCell = PrintingOptions.DataGridView1.Rows(myRow).Cells(col)
                        If cell.Value IsNot Nothing Then
                            value = cell.Value.ToString
                        End If
                        e.Graphics.DrawString(value, PrintingOptions.DataGridView1.Font, Brushes.Black, cellBox, sf)
                        y = y + PrintingOptions.DataGridView1.Columns(col).Width
                    Next
                    x = x + PrintingOptions.DataGridView1.Rows(myRow).Height
                Next
                ' On the last page HasMorePages is set to False explicitly, so the job ends there.
                If pageIndex <> pages.Count - 1 Then
                    currentPage6 = pageIndex + 1
                    e.HasMorePages = True
                    PageNumber += 1
                    Exit Sub
                End If
                currentPage6 = 0
                e.HasMorePages = False
                x = cellRect.Y + PrintingOptions.DataGridView1.ColumnHeadersHeight
            Next
        End If
        'Print staff
        If printNum = 7 Then
            ' Staff grid: drawn the same way as the room grid of layout 8, resuming at
            ' currentPage7 and going back to 0 after the last page.
            Dim cellRect As Rectangle = New Rectangle(20, 20, PrintDocument1.DefaultPageSettings.PrintableArea.Width, 0)
            Dim sf As New StringFormat With {
                .Alignment = StringAlignment.Center,
                .LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoClip}
            sf.Alignment = StringAlignment.Near
            Dim y As Integer = 50
            Dim x As Integer = cellRect.Bottom
            Dim cellBox As Rectangle
            Static currentPage7 As Integer = 0
            For pageIndex = currentPage7 To pages.Count - 1
                cellBox = New Rectangle(y, x, PrintingOptions.DataGridView1.RowHeadersWidth, PrintingOptions.DataGridView1.ColumnHeadersHeight)
                ' Create New Row
                x = x + PrintingOptions.DataGridView1.ColumnHeadersHeight
                y = y + cellBox.Width
                x = cellRect.Bottom
                x = cellRect.Bottom + PrintingOptions.DataGridView1.ColumnHeadersHeight - 100
                'Print all subsequent columns
                For myRow As Integer = pages(pageIndex).startRow To pages(pageIndex).startRow + pages(pageIndex).rows - 1
                    y = -12 + PrintingOptions.DataGridView1.RowHeadersWidth
                    For col As Integer = pages(pageIndex).startCol To pages(pageIndex).startCol + pages(pageIndex).columns - 1
                        cellBox = New Rectangle(y, x, PrintingOptions.DataGridView1.Columns(col).Width, PrintingOptions.DataGridView1.Rows(myRow).Height)
                        e.Graphics.DrawRectangle(Pens.Black, cellBox)
                        e.Graphics.DrawString(PrintingOptions.DataGridView1.Item(col, myRow).Value, PrintingOptions.DataGridView1.Font, Brushes.Black, cellBox, sf)
                        y = y + PrintingOptions.DataGridView1.Columns(col).Width
                    Next
                    x = x + PrintingOptions.DataGridView1.Rows(myRow).Height
                Next
                If pageIndex <> pages.Count - 1 Then
                    currentPage7 = pageIndex + 1
                    e.HasMorePages = True
                    PageNumber += 1
                    Exit Sub
                End If
                currentPage7 = 0
            Next
        End If
        ' Room grid, drawn like layout 7 and resuming at currentPage8.
        If printNum = 8 Then
            Dim cellRect As Rectangle = New Rectangle(20, 20, PrintDocument1.DefaultPageSettings.PrintableArea.Width, 0)
            Dim sf As New StringFormat With {
                .Alignment = StringAlignment.Center,
                .LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoClip}
            sf.Alignment = StringAlignment.Near
            Dim y As Integer = 50
            Dim x As Integer = cellRect.Bottom
            Dim cellBox As Rectangle
            Static currentPage8 As Integer = 0
            For pageIndex = currentPage8 To pages.Count - 1
                cellBox = New Rectangle(y, x, PrintingOptions.DataGridView1.RowHeadersWidth, PrintingOptions.DataGridView1.ColumnHeadersHeight)
                ' Create New Row
                x = x + PrintingOptions.DataGridView1.ColumnHeadersHeight
                y = y + cellBox.Width
                x = cellRect.Bottom
                x = cellRect.Bottom + PrintingOptions.DataGridView1.ColumnHeadersHeight - 100
                'Print all subsequent columns
                For myRow As Integer = pages(pageIndex).startRow To pages(pageIndex).startRow + pages(pageIndex).rows - 1
                    y = -12 + PrintingOptions.DataGridView1.RowHeadersWidth
                    For col As Integer = pages(pageIndex).startCol To pages(pageIndex).startCol + pages(pageIndex).columns - 1
                        cellBox = New Rectangle(y, x, PrintingOptions.DataGridView1.Columns(col).Width, PrintingOptions.DataGridView1.Rows(myRow).Height)
                        e.Graphics.DrawRectangle(Pens.Black, cellBox)
                        e.Graphics.DrawString(PrintingOptions.DataGridView1.Item(col, myRow).Value, PrintingOptions.DataGridView1.Font, Brushes.Black, cellBox, sf)
                        y = y + PrintingOptions.DataGridView1.Columns(col).Width
                    Next
                    x = x + PrintingOptions.DataGridView1.Rows(myRow).Height
                Next
                If pageIndex <> pages.Count - 1 Then
                    currentPage8 = pageIndex + 1
                    e.HasMorePages = True
                    PageNumber += 1
                    Exit Sub
                End If
                currentPage8 = 0
            Next
        End If
        '============================================================================================
        If printNum = 90 Then
            Static staffLine As Integer = 0
            Dim position As Int32 = 0
            Dim text2 As String = ""
            Dim CurrentFont As Font = New System.Drawing.Font("Courier New", 12, GraphicsUnit.Point)
            lPP = e.MarginBounds.Height / CurrentFont.GetHeight(100)
            e.Graphics.DrawString(stHeaderprint, CurrentFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString(mytxt & ":  Page: " & PageNumber, CurrentFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("PAGE " & PageNumber, CurrentFont, Brushes.Black, 700, marginBottom)
            ' An empty list prints one page with the headings only.
            If (printListstaff.Count = 0) Then Exit Sub
            While staffLine <= lPP - 10
                ' staffOrRoomIndex is shared with the room list and the wrapped list. Finishing the
                ' list resets it to 0 so the next job starts at the first entry.
                text2 = printListstaff.Item(staffOrRoomIndex).ToString
                ' Entries sit 20 below the top margin plus one line height each.
                position = marginTop + 20 + (staffLine * CurrentFont.GetHeight(100))
                e.Graphics.DrawString(text2, CurrentFont, Brushes.Black, marginLeft, position, New StringFormat)
                staffLine += 1
                staffOrRoomIndex += 1
                ' Reaching the end sets text2 to Nothing, which both stops the loop and ends the
                ' job below.
                If staffOrRoomIndex > printListstaff.Count - 1 Then
                    text2 = Nothing : Exit While
                End If
            End While
            staffLine = 0
            PageNumber += 1
            ' The last page resets the shared index and the page number for the next job.
            If text2 IsNot Nothing Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                staffOrRoomIndex = 0 : PageNumber = 1
            End If
        End If
        ' ==============================================================
        If (printNum = 9) Then
            Dim CurrentFont As Font = New System.Drawing.Font("Courier New", 12, GraphicsUnit.Point)
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString(mytxt & ":  Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("PAGE " & PageNumber, printFont, Brushes.Black, 700, marginBottom)
            linesPerPage = CInt(printableHeight / CurrentFont.GetHeight(100)) - 4 'we have to subtract 4 otherwiser lingering is 2 lines shifted
            ' Each pass of this loop moves staffOrRoomIndex one entry on; passing the last entry
            ' sets line to Nothing, which stops the loop and ends the job.
            While lineNum <= linesPerPage 'lines per page
                If (nextWord = -1) Then
                    PrintText = printListstaff.Item(staffOrRoomIndex).ToString
                    If (line Is Nothing) Then Exit While
                    nextChar = marginLeft + 40
                    words = line.Split()
                    nextWord = 0
                End If
                yPos = marginTop + 40 + (lineNum * CurrentFont.GetHeight(100))
                While (nextWord < words.Length)
                    Dim oneword2 As String
                    Dim wordsize As SizeF
                    oneword2 = (words(nextWord))
                    wordsize = e.Graphics.MeasureString(oneword2, CurrentFont)
                    If wordsize.Width + nextChar <= marginRight Then
                        e.Graphics.DrawString(oneword2, CurrentFont, Brushes.Black, New Point(nextChar, yPos))
                        nextChar += wordsize.Width
                        nextWord += 1
                    Else
                        ' Continuation lines start 65 units in from the left margin, 25 further in
                        ' than a first line.
                        nextChar = (marginLeft + 65)
                        Exit While
                    End If
                End While
                staffOrRoomIndex += 1
                If staffOrRoomIndex > printListstaff.Count - 1 Then

                    line = Nothing : Exit While
                End If
                If (nextWord = words.Length) Then nextWord = -1
                lineNum += 1
            End While
            If (Not (line Is Nothing)) Then
                e.HasMorePages = True
                PageNumber += 1
                lineNum = 0
            Else
                e.HasMorePages = False
            End If
        End If
        '============================================================================================
        If printNum = 10 Then
            Dim y As Int32 = 0
            Static roomLine As Integer = 0
            Dim CurrentFont As Font = New System.Drawing.Font("Courier New", 12, GraphicsUnit.Point)
            lPP = e.MarginBounds.Height / CurrentFont.GetHeight(100)
            e.Graphics.DrawString(stHeaderprint, CurrentFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString(mytxt & "Page: " & PageNumber, CurrentFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("  PAGE: " & PageNumber, CurrentFont, Brushes.Black, 700, marginBottom)
            Dim text As String = ""
            If (printListRooms.Count = 0) Then Exit Sub
            While roomLine < lPP - 10
                text = printListRooms(staffOrRoomIndex).ToString
                y = marginTop + 20 + (roomLine * CurrentFont.GetHeight(100))
                e.Graphics.DrawString(text, CurrentFont, Brushes.Black, marginLeft + 30, y, New StringFormat)
                roomLine += 1
                staffOrRoomIndex += 1
                If staffOrRoomIndex > printListRooms.Count - 1 Then
                    text = Nothing
                    Exit While
                End If
            End While
            roomLine = 0
            PageNumber += 1
            If text IsNot Nothing Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                staffOrRoomIndex = 0 : PageNumber = 1
            End If
        End If
        If printNum = 11 Then
            Dim x As Int32 = 0
            Static subjectLine As Integer = 0
            ' The 10 point line height is about 15.7 at 100 dpi, so an 1100 high page gives lPP 70
            ' and at most 60 entries a page.
            lPP = e.MarginBounds.Height / printFont.GetHeight(100)
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString(mytxt & ":  Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("PAGE " & PageNumber, printFont, Brushes.Black, 700, marginBottom)
            Dim text As String = ""
            ' An empty printList gives one page of headings. listcounter is checked right after
            ' each increase, so it never reads past the end of the list.
            If (printList.Count = 0) Then Exit Sub
            While subjectLine < lPP - 10
                text = printList(listcounter).ToString
                x = marginTop + 20 + (subjectLine * printFont.GetHeight(100))
                e.Graphics.DrawString(text, printFont, Brushes.Black, marginLeft + 30, x, New StringFormat)
                subjectLine += 1
                listcounter += 1
                If listcounter > printList.Count - 1 Then
                    text = Nothing : Exit While
                End If
            End While
            subjectLine = 0
            PageNumber += 1
            If text IsNot Nothing Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' listcounter goes back to 0 only here, after the last page, so the next list
                ' layout starts at the first entry.
                listcounter = 0 : PageNumber = 1
            End If
        End If
        ' Tabled blocks use the same list layout as 11, indented 20 rather than 30.
        If (printNum = 12) Then
            Static blockLine As Integer = 0
            Dim Lineposition As Int32 = 0
            lPP = e.MarginBounds.Height / printFont.GetHeight(100)
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString(mytxt & ":  Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("PAGE " & PageNumber, printFont, Brushes.Black, 700, marginBottom)
            Dim text2 As String = ""
            If (printList.Count = 0) Then Exit Sub
            While blockLine < lPP - 10
                text2 = printList(listcounter).ToString
                Lineposition = marginTop + 20 + (blockLine * printFont.GetHeight(100))
                e.Graphics.DrawString(text2, printFont, Brushes.Black, marginLeft + 20, Lineposition, New StringFormat)
                blockLine += 1
                listcounter += 1
                If listcounter > printList.Count - 1 Then
                    text2 = Nothing : Exit While
                End If
            End While
            blockLine = 0
            PageNumber += 1
            If text2 IsNot Nothing Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                listcounter = 0 : PageNumber = 1
            End If
        End If
        '============================================================================================
        If (printNum = 14) Then
            ' Default blocks are drawn exactly like layout 12, with their own Static line counter.
            Static defaultBlockLine As Integer = 0
            Dim Lineposition As Int32 = 0
            lPP = e.MarginBounds.Height / printFont.GetHeight(100)
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString(mytxt & ":  Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("PAGE " & PageNumber, printFont, Brushes.Black, 700, marginBottom)
            Dim text As String = ""
            If (printList.Count = 0) Then Exit Sub
            While defaultBlockLine < lPP - 10
                text = printList(listcounter).ToString
                Lineposition = marginTop + 20 + (defaultBlockLine * printFont.GetHeight(100))
                e.Graphics.DrawString(text, printFont, Brushes.Black, marginLeft + 20, Lineposition, New StringFormat)
                defaultBlockLine += 1
                listcounter += 1
                If listcounter > printList.Count - 1 Then
                    text = Nothing : Exit While
                End If
            End While
            defaultBlockLine = 0
            PageNumber += 1
            If text IsNot Nothing Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                listcounter = 0 : PageNumber = 1
            End If
        End If
        'Print all the changes which match Todays date =========================
        If printNum = 15 Then
            ' Daily changes use 14 point text, about 22 units a line at 100 dpi.
            Dim CurrentFont As Font = New System.Drawing.Font("Courier New", 14, GraphicsUnit.Point)
            Dim ToprintOut As String = Today & "  Daily Changes of Day Number:  " & DateTime.Now.DayOfYear
            yPos = 20
            Dim LineHeight As Single = CurrentFont.GetHeight(100)
            Dim PosX As Single
            ' For example, a bottom margin at 1070 gives Int((1070 - 80) / 22) - 1, that is
            ' Int(44.9) - 1 = 43 entries a page.
            Dim linesOnPage As Single = 0
            ' Count of 14 pt lines that fit between the first entry, one line below 80, and the
            ' bottom margin.
            linesOnPage = Int((marginBottom - 80) / LineHeight) - 1
            Static changeCounter As Integer = 0
            Dim text As String = ""
            ' Counts lines on this page only and starts at 0 on every page.
            Dim changesOnPage As Integer = 0
            ' An empty list gives a blank page, because the sub returns before even the title is
            ' drawn.
            If (TempListC.Count = 0) Then Exit Sub
            Dim size As SizeF
            Dim Pox As Double

            ' The title is centered on the page: half the page width less half the measured title
            ' width. For example, an 850 wide page and an 80 wide title give 385.
            Pox = e.PageBounds.Width / 2
            size = e.Graphics.MeasureString("InClass", CurrentFont)
            PosX = Convert.ToSingle(Pox - size.Width / 2)
            e.Graphics.DrawString("InClass", CurrentFont, Brushes.Black, PosX, yPos)
            e.Graphics.DrawString(ToprintOut, CurrentFont, Brushes.Black, marginLeft, yPos + 40, New StringFormat)
            ' Entries start one line below 80, since yPos grows before each entry is drawn.
            yPos = 80
            While changeCounter < TempListC.Count
                text = TempListC.Item(changeCounter).ToString
                ' The check comes before drawing, so entries 0 to linesOnPage - 1 are drawn.
                ' changeCounter stays Static to resume on the next page.
                If changesOnPage >= linesOnPage Then
                    text = Nothing
                    Exit While
                End If
                yPos += LineHeight
                e.Graphics.DrawString(text, CurrentFont, Brushes.Black, marginLeft + 20, yPos, New StringFormat)
                changeCounter += 1
                changesOnPage += 1
            End While
            ' text is Nothing only when the page filled up, so more pages follow. When the list
            ' runs out, text holds the last entry and the job ends. A list that exactly fills the
            ' page also ends here, because the loop condition fails before the page check.
            If text Is Nothing Then
                e.HasMorePages = True
                PageNumber += 1
            Else
                e.HasMorePages = False
                changeCounter = 0
            End If
        End If
        ' All classes use the same list layout as 11, indented 20.
        If printNum = 16 Then
            Dim y As Int32 = 0
            Static classLine As Integer = 0
            lPP = e.MarginBounds.Height / printFont.GetHeight(100)
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString(mytxt & ":  Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("PAGE " & PageNumber, printFont, Brushes.Black, 700, marginBottom)
            Dim text As String = ""
            If (printList.Count = 0) Then Exit Sub
            While classLine < lPP - 10
                text = printList(listcounter).ToString
                y = marginTop + 20 + (classLine * printFont.GetHeight(100))
                e.Graphics.DrawString(text, printFont, Brushes.Black, marginLeft + 20, y, New StringFormat)
                classLine += 1
                listcounter += 1
                If listcounter > printList.Count - 1 Then
                    text = Nothing : Exit While
                End If
            End While
            classLine = 0
            PageNumber += 1
            If text IsNot Nothing Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                listcounter = 0 : PageNumber = 1
            End If
        End If
        'Printing the Allotments for teacher number=============================================
        If printNum = 18 Then
            Dim x As Int32 = 0
            Static allotLine As Integer = 0
            Dim text As String = ""
            ' Teacher allotments: 12 point lines under a fixed column heading at marginTop,
            ' starting 25 below it and placed from MarginBounds.Left rather than marginLeft.
            Dim CurrentFont As Font = New System.Drawing.Font("Courier New", 12, GraphicsUnit.Point)
            ' Own Static counter, separate from staffOrRoomIndex, reset to 0 after the last page.
            Static allotCounter As Integer = 0
            lPP = e.MarginBounds.Height / CurrentFont.GetHeight(100)
            e.Graphics.DrawString(stHeaderprint, CurrentFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString("Teachers allotted lesson numbers:  Page: " & PageNumber, CurrentFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("Teacher  Percentage   Max.Teaching Time  Time Committed", CurrentFont, Brushes.Black, marginLeft, marginTop, New StringFormat)
            e.Graphics.DrawString("PAGE " & PageNumber, CurrentFont, Brushes.Black, 700, marginBottom)
            If (printListstaff.Count = 0) Then Exit Sub
            ' Tests <= like layout 90, so an lPP of 58 gives 49 lines a page.
            While allotLine <= lPP - 10
                text = printListstaff.Item(allotCounter).ToString
                x = marginTop + 25 + (allotLine * CurrentFont.GetHeight(100))
                e.Graphics.DrawString(text, CurrentFont, Brushes.Black, e.MarginBounds.Left + 30, x)
                allotLine += 1
                allotCounter += 1
                If allotCounter > printListstaff.Count - 1 Then
                    text = Nothing : Exit While
                End If
            End While
            allotLine = 0
            PageNumber += 1
            If text IsNot Nothing Then
                e.HasMorePages = True
            Else
                ' allotCounter and the page number return to their start values only after the
                ' last page.
                e.HasMorePages = False
                allotCounter = 0 : PageNumber = 1
            End If
        End If
        ' Form notes: 10 point text starting 40 below where the other lists start, which leaves
        ' room for the Keep Notes line.
        If (printNum = 20) Then
            'list 20 Notes of things to be printed
            e.Graphics.DrawString(stHeaderprint, printFont, Brushes.Black, marginLeft, marginTop - 50, New StringFormat)
            e.Graphics.DrawString(mytxt & ":  Page: " & PageNumber, printFont, Brushes.Black, marginLeft, marginTop - 20, New StringFormat)
            e.Graphics.DrawString("Keep Notes for Forms:", printFont, Brushes.Black, marginLeft, marginTop + 10, New StringFormat)
            e.Graphics.DrawString("PAGE " & PageNumber, printFont, Brushes.Black, 700, marginBottom)
            Dim lineheight2 As Integer = 0
            Static formLine As Integer = 0
            lPP = e.MarginBounds.Height / printFont.GetHeight(100)
            Dim text As String = ""
            If (allprintforms.Count = 0) Then Exit Sub

            ' formLine steps by 2, so entries are double spaced: an lPP of 70 gives formLine 0, 2
            ' and so on to 58, that is 30 entries a page.
            While formLine < lPP - 10
                ' formNoteNumber is 1-based, and the job stops once it passes allprintforms.Count.
                text = allprintforms.Item(formNoteNumber - 1).ToString
                lineheight2 = marginTop + 20 + (formLine * printFont.GetHeight(100)) + 40
                e.Graphics.DrawString(text, printFont, Brushes.Black, marginLeft + 30, lineheight2, New StringFormat)
                formLine += 2
                formNoteNumber += 1
                If formNoteNumber > allprintforms.Count Then
                    text = Nothing : Exit While
                End If
            End While
            formLine = 0
            PageNumber += 1
            ' After the last note, HasMorePages keeps its default False; BeginPrint sets
            ' formNoteNumber back to 1 and EndPrint sets PageNumber back to 1.
            If text IsNot Nothing Then
                e.HasMorePages = True
            End If
        End If
        '============================================================================================
    End Sub
#End Region
    ''' <summary>
    ''' Page setup edits the document's default page settings, and only OK copies them back. The
    ''' landscape choice made here is what BeginPrint reads into orientflag.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        PageSetupDialog1.PageSettings = PrintDocument1.DefaultPageSettings
        If PageSetupDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
        End If
    End Sub
    ''' <summary>
    ''' Draws a lime green dot inside a checked radio button at fixed coordinates, 7.2 units across;
    ''' unchecked buttons are left as drawn.
    ''' </summary>
    Private Sub RadioButton_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        If DirectCast(sender, RadioButton).Checked Then
            e.Graphics.FillEllipse(Brushes.LimeGreen, New RectangleF(2.5F, 4.7F, 7.2F, 7.2F))
        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Only the Checked state counts, so Indeterminate is stored as False; the setting is saved
        ' at once on every change.
        If CheckBox1.CheckState.ToString = "Checked" Then
            My.Settings._id7_check = True
        Else
            My.Settings._id7_check = False
        End If
        My.Settings.Save()
    End Sub
    Private Sub PrintPreviewDialog1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles PrintPreviewDialog1.Closing
        ' Closing the preview restarts the job count used by EndPrint. Mono's preview leaves its
        ' own controller on the document, so the usual printing one is put back for direct prints;
        ' Mono's next preview puts in its own only when this is no PrintControllerWithStatusDialog.
        printCount = 0
        PrintDocument1.PrintController = New StandardPrintController()
    End Sub

    ''' <summary>
    ''' Friend, so other forms in the assembly can also start the job for the current printNum. A
    ''' checked CheckBox1 shows the document in a modal, centered, topmost preview, and an unchecked
    ''' one sends it to the printer. Any exception is reported in a message box with its stack trace
    ''' instead of propagating.
    ''' </summary>
    Friend Sub PrintOrPreview()
        Try
            If (CheckBox1.Checked = True) Then
                PrintPreviewDialog1.Document = PrintDocument1
                PrintPreviewDialog1.StartPosition = FormStartPosition.CenterScreen
                PrintPreviewDialog1.TopMost = True
                PrintPreviewDialog1.ShowDialog()

            End If
            If CheckBox1.Checked = False Then
                PrintDocument1.Print()
            End If
        Catch ex As Exception


            Dim st As New StackTrace(ex, True)
            MessageBox.Show("Line: " & st.ToString, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' One page of a grid layout: how many columns and rows it holds, and the grid column and row
    ''' it starts at.
    ''' </summary>
    Private Structure PageDetails
        Public columns As Int32
        Public rows As Int32
        Public startCol As Integer
        Public startRow As Integer
    End Structure
    ''' <summary>
    ''' Page map built by BeginPrint for the grid layouts, keyed from 0 in print order, band by
    ''' band.
    ''' </summary>
    Private pages As Dictionary(Of Int32, PageDetails)
    ''' <summary>
    ''' Number of pages across one band of rows.
    ''' </summary>
    Private maxPagesWide As Int32
    ''' <summary>
    ''' Number of bands down the grid, computed in BeginPrint.
    ''' </summary>
    Private maxPagesTall As Int32
End Class
