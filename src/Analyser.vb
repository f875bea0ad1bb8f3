Imports System.Drawing.Printing
Imports System.IO

Public Class Analyser

    ' Declare variables used for the printing function
    Private myReader As StringReader
    Private StringToPrint As String

    '-----------------------------
    Private line As String = ""
    Private PageNumber As Integer = 1
    Private linesPerPage As Single = 0
    Private yPosition As Single = 0

    Private schoolStart, cycleDays, teachingMinutes As String


    Private Sub Analyser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PrintFromPreview(PrintPreviewDialog1, PrintDocument1)

        ' The settings split below reads mytxt, so this call must run first.
        Myfileaction2(70)

        ' Split the string to access individual values
        Dim values As String() = mytxt.Split(","c)

        ' Ensure the array has at least 19 elements to avoid IndexOutOfRangeException
        If values.Length < 19 Then
            MessageBox.Show("Settings file is incomplete or corrupted." & vbCrLf & _
                            "Expected at least 19 values, found " & values.Length.ToString())
            Exit Sub
        End If

        ' Assign values to the variables
        schoolStart = values(17) ' School starts at
        cycleDays = values(0)  ' Days in cycle
        teachingMinutes = values(18) ' Lesson put at the end of the day

        ShowStructuralAnalysis(schoolStart, cycleDays, teachingMinutes)

        ' checks if the active file is the CURRENT time table
        If timetableselected = "Current" Then

            ShowAbsenteeAnalysis()

        End If

    End Sub

    Private Sub ShowStructuralAnalysis(schoolStart As String, cycleDays As String, teachingMinutes As String)

        Dim startTime, minutesText As String

        startTime = Trim(schoolStart)      ' start of school day

        ' Convert cycleDays to numeric daysincycle (integer)
        If Int32.TryParse(Trim(cycleDays), daysincycle) = False Then
            MessageBox.Show("Invalid value for Days in Cycle: " & Trim(cycleDays))
            Exit Sub
        End If

        minutesText = Trim(teachingMinutes)      ' rest factor

        ' lessons per day
        Myfileaction2(80)
        Dim lessonsPerDay As Integer
        If Integer.TryParse(mytxt, lessonsPerDay) = False Then
            MessageBox.Show("Invalid value for Lessons Per Day: " & mytxt)
            Exit Sub
        End If

        ' forms
        Myfileaction(104)
        Dim formsCount As Integer
        If Integer.TryParse(FileAction.formnumber, formsCount) = False Then
            MessageBox.Show("Invalid value for Number of Forms: " & FileAction.formnumber)
            Exit Sub
        End If

        ' teachers number
        Myfileaction(1131)
        Dim teachersNumber As Integer
        If Integer.TryParse(teachernumber, teachersNumber) = False Then
            MessageBox.Show("Invalid value for Number of Teachers: " & teachernumber)
            Exit Sub
        End If

        ' rooms number
        Myfileaction(1151)
        Dim roomsNumber As Integer
        If Integer.TryParse(roomnumber, roomsNumber) = False Then
            MessageBox.Show("Invalid value for Number of Rooms: " & roomnumber)
            Exit Sub
        End If

        ' total number of lessons
        Dim intSum As Integer = daysincycle * lessonsPerDay * formsCount

        ' {0,-40} pads the label to 40 characters and {1,5} right-aligns the value in 5. The
        ' columns line up because the box uses the monospaced Courier New font.
        Dim strone As String = String.Format("{0,-40}{1,5}", "School starts at:", startTime) & vbCrLf & vbCrLf

        Dim strtwo As String = String.Format("{0,-40}{1,5}", "Days in cycle:", daysincycle) & vbCrLf

        Dim strthree As String = String.Format("{0,-40}{1,5}", "Number of lessons to cover:", intSum) & vbCrLf

        Dim strfour As String = String.Format("{0,-40}{1,7}", "Teaching times in minutes per teacher (100%):", minutesText) & vbCrLf

        Dim strfive As String = String.Format("{0,-40}{1,5}", "Number of lessons per day:", lessonsPerDay) & vbCrLf
        Dim strsix As String = String.Format("{0,-40}{1,5}", "Number of forms:", formsCount) & vbCrLf
        Dim strseven As String = String.Format("{0,-40}{1,5}", "Number of teachers:", teachersNumber) & vbCrLf
        Dim streight As String = String.Format("{0,-40}{1,5}", "Number of teaching rooms:", roomsNumber) & vbCrLf
        Dim strnine As String = "----------------------------------------------------" & vbCrLf

        ' Display strings in the TextBox control
        TextBox1.Text = ""
        TextBox1.Text += "Overview:  " & _
            timetableselected & " " & CStr(DateTime.Now) & vbCrLf & vbCrLf

        TextBox1.Text += strone
        TextBox1.Text += strtwo
        TextBox1.Text += strthree
        TextBox1.Text += strfour
        TextBox1.Text += strfive
        TextBox1.Text += strsix
        TextBox1.Text += strseven
        TextBox1.Text += streight
        TextBox1.Text += strnine
    End Sub

    Private Sub ShowAbsenteeAnalysis()

        'print values

        TextBox1.Text += "Total subjects to get timetabled:" & vbCrLf
        Myfileaction(1042)
        TextBox1.Text += vbCrLf

        TextBox1.Text += "Absences covered by teachers:" & vbCrLf & "Always off the CURRENT timetable:" & vbCrLf
        Mymerge(10)
        TextBox1.Text += vbCrLf
        TextBox1.Text += "Sum of absences covered by teachers:" & vbCrLf _
& "Always off the CURRENT timetable:" & vbCrLf
        Mymerge(30)
        TextBox1.Text += vbCrLf
        TextBox1.Text += "Sum of room changes:" & vbCrLf _
& "Always off the CURRENT timetable:" & vbCrLf
        Mymerge(35)
    End Sub

    ' Section- VB printing
    'Exit button
    Private Sub Exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Me.Close()
        ' mytxt is cleared after closing. Analyser_Load and ShowStructuralAnalysis both read it.
        mytxt = ""
    End Sub

    Private Sub Print_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click

        ' Get the string to print.
        StringToPrint = Trim(TextBox1.Text)

        ' Assign the document to the preview.
        PrintPreviewDialog1.Document = PrintDocument1

        ' Preview the printout.
        PrintPreviewDialog1.ShowDialog()

    End Sub

    Protected Sub PrintDocument1_PrintPage(ByVal sender As Object, _
ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
Handles PrintDocument1.PrintPage
        ' Mono's printer places text in points whatever the page unit, while lines follow it: both
        ' are drawn in points, scaled to hundredths of an inch. Line heights are therefore taken at
        ' 100 dpi (hundredths of an inch) rather than from the Graphics.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not PrintDocument1.PrintController.IsPreview Then e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.Transform = New Drawing2D.Matrix(0.72, 0, 0, 0.72, 0, 0)

        ' These are reset on every page. Only count carries the position within a page.
        linesPerPage = 0
        yPosition = 0

        ' Define page layout boundaries (Mono leaves PrintableArea empty; the page bounds stand in)
        Dim area As RectangleF = PrintDialog1.PrinterSettings.DefaultPageSettings.PrintableArea
        If area.IsEmpty Then area = e.PageBounds
        Dim leftMargin As Single = area.Left + 60 ' Increase padding
        Dim rightMargin As Single = area.Right - 20 ' Keep right edge padding
        Dim topMargin As Single = area.Top + 30 ' Reduce top margin
        Dim bottomMargin As Single = area.Bottom - 40 ' Reduce bottom margin

        ' Convert margins to coordinates
        Dim xLeft As Single = leftMargin
        Dim xRight As Single = rightMargin
        Dim xTop As Single = topMargin
        Dim xBottom As Single = bottomMargin

        ' Calculate width and height of the available print area
        Dim printWidth As Single = xRight - xLeft
        Dim printHeight As Single = xBottom - xTop

        ' Create a rectangle representing the printed area
        Dim printArea As New Rectangle(xLeft, xTop, printWidth, printHeight)

        ' watermark
        Dim WatermarkFont As New Font("Comic Sans MS", 40, FontStyle.Bold)
        Dim WatermarkText As String = "You are working with the" & vbCrLf &
                                      "Trial and Test version" & vbCrLf &
                                      " of InClass"

        ' Position of Watermark
        e.Graphics.DrawString(WatermarkText, WatermarkFont, System.Drawing.Brushes.LightGray, _
  leftMargin + 40, printHeight / 2 - 450) ' Above center

        e.Graphics.DrawString(WatermarkText, WatermarkFont, System.Drawing.Brushes.LightGray, _
                              leftMargin + 40, printHeight / 2 - 100) ' Center


        e.Graphics.DrawString(WatermarkText, WatermarkFont, System.Drawing.Brushes.LightGray, _
 leftMargin + 40, printHeight / 2 + 200)  ' Below center

        Dim printFont As Font = TextBox1.Font

        ' Calculate the number of lines per page.
        linesPerPage = CInt(e.MarginBounds.Height / _
           printFont.GetHeight(100))

        ' Print each line of the file.
        Static count As Integer = 0

        ' Print the page number
        e.Graphics.DrawString("PAGE " & PageNumber, printFont, System.Drawing.Brushes.Black, _
700, xBottom)   ' Sets position of page number

        Dim solidBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        Dim lineFormat As New StringFormat()


        Do While count < linesPerPage

            line = myReader.ReadLine()

            If line Is Nothing Then
                Exit Do
            End If

            yPosition = xTop + (count * printFont.GetHeight(100))

            e.Graphics.DrawString(line, printFont, solidBrush, xLeft, yPosition, lineFormat)

            count += 1

        Loop

        '  Text within the "If block" shapes the final look of printed pages
        ' Check whether the page has been filled.
        If count >= linesPerPage AndAlso myReader.Peek() <> -1 Then

            ' More pages are requested only when this page filled and text remains.
            e.HasMorePages = True

            'increment page count here
            count = 0          'set count to zero or lines per page output
            PageNumber += 1

        Else

            e.HasMorePages = False

            ' This reset makes the next preview or print number its pages from 1.
            PageNumber = 1
            count = 0
        End If

        solidBrush.Dispose()
        lineFormat.Dispose()
        WatermarkFont.Dispose()

    End Sub

    ' Raised before the first PrintPage event of a document:
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, _
    ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _
    PrintDocument1.BeginPrint


        ' Open the text to print.
        StringToPrint = Trim(TextBox1.Text)
        ' A new reader is made for each job, so previewing and then printing from the preview both
        ' read the text from the start.
        myReader = New StringReader(StringToPrint)

    End Sub

    ' Raised after the last PrintPage event, 
    ' at the end of the print job:
    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, _
   ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _
   PrintDocument1.EndPrint

        ' Clean up.
        If myReader IsNot Nothing Then

            myReader.Dispose()

            ' Setting the field to Nothing keeps a disposed reader from being read again.
            ' BeginPrint creates a new one.
            myReader = Nothing

        End If

    End Sub

End Class
