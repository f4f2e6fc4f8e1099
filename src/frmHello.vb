Imports System.IO
Public Class frmHello

    ''' <summary>
    ''' Index 0 holds the count as text and indexes 1 to 12 hold the position codes. The letter is
    ''' the column (A to C) and the digit is the row (1 to 4), as NewJob_PathIn and NewJob_PathOut
    ''' read them.
    ''' </summary>
    Private StorageSequenceList(12) As String
    ''' <summary>
    ''' Rows 1 to 100 hold the articles loaded by FillStockList; more lines than that do not fit.
    ''' </summary>
    Private StockList(100, 1) As String
    'StockList(0,0)   number of used article positions  Str 

    'StockList(n,0)   4 digits bar code nnnn                 Str
    'StockList(n,1)   article discription text
    Private CurrMoveInPos As String
    Private CurrMoveOutPos As String

    ''' <summary>
    ''' End stops the program at once: queued jobs are dropped and no form closing code runs.
    ''' </summary>
    Private Sub cmdProgramEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProgramEnd.Click
        ' close application down 
        End
    End Sub

    Private Sub cmdManInX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManInX.Click
        NewJob_InX()
    End Sub

    Private Sub cmdManOutX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManOutX.Click
        NewJob_OutX()
    End Sub

    Private Sub cmdManInY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManInY.Click
        NewJob_InY()
    End Sub


    Private Sub cmdManOutY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManOutY.Click
        NewJob_OutY()
    End Sub

    Private Sub cmdManInZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManInZ.Click
        NewJob_InZ()
    End Sub


    Private Sub cmdManOutZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManOutZ.Click
        NewJob_OutZ()
    End Sub

    Private Sub cmdManLiftY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManLiftY.Click
        NewJob_LiftY()
    End Sub

    Private Sub cmdManBeltIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManBeltIn.Click
        NewJob_InwardsBeltTime()
    End Sub

    Private Sub cmdManBeltOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManBeltOut.Click
        NewJob_OutwardsBelt()
    End Sub


    Private Sub cmdStopOperation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopOperation.Click
        ' Stopping only halts the watchdog; jobs already in the list still run to the end.
        tmrWatchDog.Enabled = False
        cmdStartOperation.Enabled = True
        cmdStopOperation.Enabled = False
        ManButtonsActive()
    End Sub

    Private Sub cmdStartOperation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartOperation.Click
        ManButtonsInactive()
        ' While fewer than 12 articles are stored, the watchdog queues a belt check every 8000 ms.
        ' The manual buttons stay off so manual jobs do not mix into the automatic sequence.
        tmrWatchDog.Interval = 8000
        tmrWatchDog.Enabled = True
        cmdStopOperation.Enabled = True
        cmdStartOperation.Enabled = False
    End Sub

    Private Sub cmdCheckIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckIP.Click
        ' Motion and automatic buttons are enabled only after the controller answers a ping. The
        ' address parts used by every RoboTXT call are set from the label afterwards.
        If PingComputer(ComputerIpStrg(cboKanalAuswahl.Text)) = True Then
            lblKanal.Text = cboKanalAuswahl.Text & "  -  as active computer"
            lblKanal.ForeColor = Color.Black
            IpAndresseZuGlobInt()
            ManButtonsActive()
            AutoButtonsActive()
        Else
            lblKanal.Text = "no active computer selected"
            lblKanal.ForeColor = Color.Red
            ManButtonsInactive()
            AutoButtonsInactive()
        End If
    End Sub

    Private Sub cmdBarCodeRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBarCodeRetry.Click
        NewJob_ReadBarCode()
    End Sub

    ''' <summary>
    ''' Queues the same five jobs as NewJob_ReadBarCode, in the same order and for the same reasons.
    ''' </summary>
    Private Sub cmdGetCameraImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetCameraImage.Click
        ' manual user actions to get a new camera pic from the camera, show it and do the analysis
        'reset output picture boxes and clear text box 
        pbxCameraImageMod.Image = Nothing
        pbxCameraImage.Image = Nothing
        txtBarCodeResult.Text = ""

        'add new job to joblist for get picture from robotxt system 
        globJobSequenceNo = globJobSequenceNo + 1
        globJobErrorRetry = 0
        dgvJobList.Rows.Add(globJobSequenceNo, 5, "waiting", "get picture from RoboTXT", 1000, Now())

        ' add new job for show new picture 
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 4, "waiting", "show new picture", 5000, Now())

        ' add new job for deleting all camera pictures from hard disk
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 3, "waiting", "delete all RoboTXT pictures on system", 3000, Now())

        'add new job for bar code retrieval from camera picture
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 7, "waiting", "analyse bar code from camera image", 3000, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 1000, Now())

        ' start the dispatcher to work off the job list 
        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub frmHello_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "RoboTXT warehousing " & Application.ProductVersion _
            & " [freeware for non commercial use] " & Application.CompanyName
        globJobSequenceNo = 0
        globJobActionID = 0
        ' Entry 0 is the number of positions and must match the array bound and the 12 in
        ' tmrWatchDog_Tick. Entries 1 to 12 give the filling order, going diagonally so positions
        ' near A1 are used first.
        StorageSequenceList(0) = "12"
        StorageSequenceList(1) = "A1"
        StorageSequenceList(2) = "A2"
        StorageSequenceList(3) = "B1"
        StorageSequenceList(4) = "A3"
        StorageSequenceList(5) = "B2"
        StorageSequenceList(6) = "C1"
        StorageSequenceList(7) = "A4"
        StorageSequenceList(8) = "B3"
        StorageSequenceList(9) = "C2"
        StorageSequenceList(10) = "B4"
        StorageSequenceList(11) = "C3"
        StorageSequenceList(12) = "C4"
        FillStockList()
    End Sub

    ''' <summary>
    ''' Returns the first entry of StorageSequenceList, in list order, that does not appear in
    ''' column 2 of the inventory. It returns "A1" for an empty inventory and "00" when all
    ''' positions are taken. Val turns the count "12" in entry 0 into the loop limit. Example: with
    ''' A1 and A2 stored, the result is B1.
    ''' </summary>
    Private Function NextFreePos() As Object
        ' function to search StorageSequence from frist to last, if one position is free than an equal position in inventory databank
        ' provided free position from StorageSequence as string
        ' if every position of StorageSequence is occupied, consider if storage is full 
        Dim intStorSeqPos, intInvPos As Int32
        Dim strResult As Object = "00"
        Dim flagStorOb As Boolean

        If dgvInventory.RowCount = 0 Then
            strResult = "A1"
        Else
            ' check every element from storage sequence list if it could be used
            For intStorSeqPos = 1 To Val(StorageSequenceList(0))
                flagStorOb = False
                ' go through the whole inventory list to test the actual element from storage sequence 
                For intInvPos = 0 To dgvInventory.RowCount - 1
                    If dgvInventory.Rows(intInvPos).Cells(2).Value = StorageSequenceList(intStorSeqPos) Then
                        flagStorOb = True

                    End If
                Next intInvPos
                ' if storage posintion was not found in inventory list
                If flagStorOb = False Then
                    strResult = StorageSequenceList(intStorSeqPos)
                    Exit For
                End If
            Next intStorSeqPos
        End If
        Return strResult

    End Function

    ''' <summary>
    ''' Each non-empty line of StockList.txt has the bar code in its first four characters; the
    ''' fifth is skipped and the rest is the description. Example: "1234 red box" gives "1234" and
    ''' "red box". Any exception ends loading and keeps the lines read so far: a missing file, a
    ''' non-empty line shorter than five characters, or a 101st article.
    ''' </summary>
    Private Sub FillStockList()
        ' function will read a text file from the startup folder and fill an array with
        ' preset contains from this file

        ' read stock list file form hd and fill the stocklist array 
        Dim intWhile As Int32 = 1
        Dim StrResult As String
        Try
            Using oStreamReader As New System.IO.StreamReader(Application.StartupPath & "\StockList.txt")
                Do
                    StrResult = oStreamReader.ReadLine()
                    If StrResult <> "" Then
                        StockList(intWhile, 0) = Microsoft.VisualBasic.Left(StrResult, 4)
                        StockList(intWhile, 1) = Microsoft.VisualBasic.Right(StrResult, Len(StrResult) - 5)
                        StockList(0, 0) = intWhile
                        intWhile = intWhile + 1
                    End If
                Loop Until StrResult Is Nothing
            End Using
        Catch oError As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Codes are compared with Val, so "0042" in the file matches the 42 that ReadBarCode returns
    ''' after losing leading zeros. If a code appears twice, the last matching line wins. Without a
    ''' match, or when no list was loaded, the result is "unknown item". Val of a message such as
    ''' "no bar code detected" is 0, which matches a code 0000.
    ''' </summary>
    Private Function StockListItem(ByVal BarCode As Object) As String
        ' function to find stock list item discription for a given bar code data 
        Dim StrResult As String = "unknown item"
        Dim intWhile As Integer

        For intWhile = 1 To StockList(0, 0)

            If Val(BarCode) = Val(StockList(intWhile, 0)) Then StrResult = StockList(intWhile, 1)
        Next intWhile
        Return StrResult

    End Function

    ''' <summary>
    ''' Returns False if the file cannot be opened or read as an image, so the caller tries the next
    ''' file.
    ''' </summary>
    Private Function ShowRoboPicture(ByVal Dateiname As String) As Boolean
        'function to pass a new image from robotxt 
        Dim oFS As FileStream
        Dim erg As Boolean = False
        On Error GoTo Err_Zeile
        oFS = New FileStream(Application.StartupPath + "\" + Dateiname, FileMode.Open, FileAccess.Read)
        pbxCameraImage.Image = New Bitmap(System.Drawing.Image.FromStream(oFS))
        oFS.Close()
        erg = True
        Return erg

Err_Zeile:
        On Error Resume Next
        erg = False
        oFS.Close()
        Return erg
    End Function

    ''' <summary>
    ''' Any exception, such as an unknown host name, jumps to the end and leaves the result False.
    ''' </summary>
    Private Function PingComputer(ByVal ComputerIP As String) As Boolean
        On Error GoTo Err_Zeile
        PingComputer = False
        If My.Computer.Network.Ping(ComputerIP) Then
            PingComputer = True
            Exit Function
        End If

Err_Zeile:
    End Function

    Private Function ComputerIpStrg(ByVal Kanal As String) As String
        ' function to find the alphanumeric IP address from connection option string
        ' find the low level "-" string part inside option string side 
        Dim intSinglePos As Integer
        intSinglePos = InStr(Kanal, "  -  ")
        ' position more than 0 
        If intSinglePos <> 0 Then
            ComputerIpStrg = Microsoft.VisualBasic.Left(Kanal, intSinglePos - 1)
        Else
            ComputerIpStrg = "error"
        End If

    End Function

    Private Sub IpAndresseZuGlobInt()
        'function to convert IP address from string to global integers for robotxt communication procedures
        Dim intPos1, intPos2, intPos3, intPos4 As Integer
        intPos1 = InStr(1, lblKanal.Text, ".")
        intPos2 = InStr(intPos1 + 1, lblKanal.Text, ".")
        intPos3 = InStr(intPos2 + 1, lblKanal.Text, ".")
        intPos4 = InStr(intPos3 + 1, lblKanal.Text, "  -  ")
        ' set parts of ip address to the global integers
        globIntIpAndresseA = Val(Microsoft.VisualBasic.Left(lblKanal.Text, intPos1))
        globIntIpAndresseB = Val(Microsoft.VisualBasic.Mid(lblKanal.Text, intPos1 + 1, intPos2 - intPos1))
        globIntIpAndresseC = Val(Microsoft.VisualBasic.Mid(lblKanal.Text, intPos2 + 1, intPos3 - intPos2))
        globIntIpAndresseD = Val(Microsoft.VisualBasic.Mid(lblKanal.Text, intPos3 + 1, intPos4 - intPos3))

    End Sub

    Public Sub ManButtonsActive()
        ' function to set all Man buttons to active 
        cmdGetCameraImage.Enabled = True
        cmdManBeltIn.Enabled = True
        cmdManBeltOut.Enabled = True
        cmdManInX.Enabled = True
        cmdManInY.Enabled = True
        cmdManInZ.Enabled = True
        cmdManLiftY.Enabled = True
        cmdManOutX.Enabled = True
        cmdManOutY.Enabled = True
        cmdManOutZ.Enabled = True
        cmdBarCodeRetry.Enabled = True
    End Sub

    Public Sub ManButtonsInactive()
        ' function to set all Man buttons to inactive 
        cmdGetCameraImage.Enabled = False
        cmdManBeltIn.Enabled = False
        cmdManBeltOut.Enabled = False
        cmdManInX.Enabled = False
        cmdManInY.Enabled = False
        cmdManInZ.Enabled = False
        cmdManLiftY.Enabled = False
        cmdManOutX.Enabled = False
        cmdManOutY.Enabled = False
        cmdManOutZ.Enabled = False
        cmdBarCodeRetry.Enabled = False
    End Sub

    Public Sub AutoButtonsActive()
        ' procedure to activate the automatic operation control buttons 
        cmdStartOperation.Enabled = True
    End Sub

    Public Sub AutoButtonsInactive()
        ' procedure to deactivate the automatic operation control buttons 
        cmdStartOperation.Enabled = False
    End Sub

    ''' <summary>
    ''' Needs a picture in pbxCameraImage. The return value is shown in txtBarCodeResult and stored
    ''' by job 19, whether it is a number or one of the message texts.
    ''' </summary>
    Private Function ReadBarCode() As Object
        'function for read the last image from the bar code
        ' it will used a modified Black&White BarCodeScan routine
        On Error Resume Next

        ' DECODING
        Dim intHelpIndex As Integer
        Dim varErgebnis As Object
        Dim strerg1, strerg2, strerg3, strerg4, strcodeline As String
        Dim xflt As Single
        Dim x, i, r, c, cr, cg, cb, cw, ii, rowNumber, columnNumber As Int32
        Dim pix(330, 25) As Int32
        Dim count(25) As Int32
        Dim c1, c2 As Color
        ' The black and white work is done on a new bitmap shown in pbxCameraImageMod, so
        ' pbxCameraImage keeps the raw picture.
        Dim bmpReply As Object = New Bitmap(pbxCameraImage.Image)
        pbxCameraImageMod.Image = bmpReply


        rowNumber = pbxCameraImage.Image.Height
        columnNumber = pbxCameraImage.Image.Width

        ' convert image to black & white
        For r = 0 To rowNumber - 1
            For c = 0 To columnNumber - 1
                c1 = bmpReply.GetPixel(c, r)
                cr = c1.R
                cg = c1.G
                cb = c1.B
                ' change color
                ' gray = 1 / 3  *RGB color element
                cw = (cr + cg + cb) / 3
                ' Gray is the plain mean of R, G and B, and a pixel below the track bar value (0
                ' to 255, default 127) turns black. Example: (200 + 100 + 51) / 3 = 117 is black
                ' at the default.
                If cw < trbLevelBW.Value Then
                    bmpReply.SetPixel(c, r, Color.Black)
                Else
                    bmpReply.SetPixel(c, r, Color.White)
                End If
            Next c
        Next r

        ' find bar code
        ' scan vertical lines and write the changes to matrix
        ' add results to found lines number 
        i = 1
        ' Vertical scan lines run every 30 px from x = 10 and horizontal ones every 28 px from y =
        ' 7. i is not reset, so horizontal lines follow vertical ones in pix, and pix(0, 0) ends
        ' as the total. The array sizes allow 25 scan lines and 330 runs per line. Example: a 320
        ' x 240 image gives 11 vertical and 9 horizontal lines.
        For c = 10 To columnNumber - 1 Step 30
            cb = 0
            cw = 0
            For r = 0 To rowNumber - 1
                If r = 0 Then
                    c1 = bmpReply.GetPixel(c, r)
                Else
                    c2 = bmpReply.GetPixel(c, r)
                    If c1 = c2 Then
                        cw = cw + 1
                    Else
                        ' The length of the run that just ended goes into pix(cb, i), then pix(0,
                        ' i) is overwritten with the number of stored runs. The first run, at the
                        ' image edge, is lost this way and the last run is never stored. Only runs
                        ' between the first and last edge remain.
                        pix(cb, i) = cw
                        pix(0, i) = cb
                        cw = 0
                        cb = cb + 1
                        c1 = c2
                    End If
                End If
            Next r
            ' add rows number
            pix(0, 0) = i
            i = i + 1
        Next c


        ' scan horizontal lines and write the changes to matrix
        ' add results to found lines number
        For r = 7 To rowNumber - 1 Step 28
            cb = 0
            cw = 0
            For c = 0 To columnNumber - 1
                If c = 0 Then
                    c1 = bmpReply.GetPixel(c, r)
                Else
                    c2 = bmpReply.GetPixel(c, r)
                    If c1 = c2 Then
                        cw = cw + 1
                    Else
                        pix(cb, i) = cw
                        pix(0, i) = cb
                        cw = 0
                        cb = cb + 1
                        c1 = c2
                    End If
                End If
            Next c
            ' write  number of column
            pix(0, 0) = i
            i = i + 1
        Next r

        ' get max width of the black/white bars
        count(0) = 0
        ' count(0) counts the scan lines that decoded to four valid symbols; count(1) onward hold
        ' their numbers.
        For cb = 1 To pix(0, 0)
            x = 0
            strcodeline = ""
            For ii = 1 To pix(0, cb)
                x = x + pix(ii, cb)
                ' The stored runs of one line are taken as 51 modules, so the module width is
                ' their total divided by 51, rounded. Example: 204 pixels give a width of 4, so a
                ' 4 px run is narrow (1) and a 9 px run is wide (2).
                xflt = Int(x / 51 + 0.5)
            Next ii
            ' A total under 26 pixels rounds to 0 (25 / 51 + 0.5 truncates to 0), so the width is
            ' set to 1 to avoid dividing by zero.
            If xflt = 0 Then xflt = 1
            ' write values from array to string
            For ii = 1 To pix(0, cb)
                ' A ratio of 3 still counts as wide and 0 as narrow. A ratio of 4 or more stays in
                ' the string, so resultEncoder returns "error" for that symbol.
                intHelpIndex = Int(pix(ii, cb) / xflt)
                If intHelpIndex = 3 Then intHelpIndex = 2
                If intHelpIndex = 0 Then intHelpIndex = 1
                strcodeline = strcodeline & "" & intHelpIndex
            Next ii
            ' Each symbol is nine runs, starting at runs 1, 11, 21 and 31, so the run between two
            ' symbols is skipped.
            strerg1 = resultEncoder(Mid(strcodeline, 1, 9))
            strerg2 = resultEncoder(Mid(strcodeline, 11, 9))
            strerg3 = resultEncoder(Mid(strcodeline, 21, 9))
            strerg4 = resultEncoder(Mid(strcodeline, 31, 9))
            If strerg1 <> "error" And strerg2 <> "error" And strerg3 <> "error" And strerg4 <> "error" Then
                If Microsoft.VisualBasic.Left(strerg1, 1) = "R" Then
                    count(0) = count(0) + 1
                    ' The digits are joined from the last symbol back. Example: symbols R4, R3,
                    ' R2, R1 give "1234". Storing into the Int32 count array drops leading zeros,
                    ' so "0042" becomes 42.
                    count(count(0)) = Microsoft.VisualBasic.Right(strerg4, 1) & Microsoft.VisualBasic.Right(strerg3, 1) & Microsoft.VisualBasic.Right(strerg2, 1) & Microsoft.VisualBasic.Right(strerg1, 1)
                Else
                    count(0) = count(0) + 1
                    count(count(0)) = Microsoft.VisualBasic.Right(strerg1, 1) & Microsoft.VisualBasic.Right(strerg2, 1) & Microsoft.VisualBasic.Right(strerg3, 1) & Microsoft.VisualBasic.Right(strerg4, 1)
                End If
            End If
        Next cb

        ' The number is returned only when every decoded line agrees; any mismatch gives "bar code
        ' with errors detected". Only 1 to 11 decoded lines are compared. With none, or with more
        ' than 11, the text stays "no bar code detected".
        varErgebnis = "no bar code detected"
        If count(0) = 0 Then varErgebnis = "no bar code detected"
        If count(0) = 1 Then varErgebnis = count(1)
        If count(0) = 2 Then
            If count(1) = count(2) Then
                varErgebnis = count(1)
            Else
                varErgebnis = "bar code with errors detected"
            End If
        End If
        If count(0) = 3 Then
            If count(1) = count(2) And count(1) = count(3) Then
                varErgebnis = count(1)
            Else
                varErgebnis = "bar code with errors detected"
            End If
        End If
        If count(0) = 4 Then
            If count(1) = count(2) And count(1) = count(3) And count(1) = count(4) Then
                varErgebnis = count(1)
            Else
                varErgebnis = "bar code with errors detected"
            End If
        End If
        If count(0) = 5 Then
            If count(1) = count(2) And count(1) = count(3) And count(1) = count(4) And count(1) = count(5) Then
                varErgebnis = count(1)
            Else
                varErgebnis = "bar code with errors detected"
            End If
        End If
        If count(0) = 6 Then
            If count(1) = count(2) And count(1) = count(3) And count(1) = count(4) And count(1) = count(5) _
                And count(1) = count(6) Then
                varErgebnis = count(1)
            Else
                varErgebnis = "bar code with errors detected"
            End If
        End If
        If count(0) = 7 Then
            If count(1) = count(2) And count(1) = count(3) And count(1) = count(4) And count(1) = count(5) _
               And count(1) = count(6) And count(1) = count(7) Then
                varErgebnis = count(1)
            Else
                varErgebnis = "bar code with errors detected"
            End If
        End If
        If count(0) = 8 Then
            If count(1) = count(2) And count(1) = count(3) And count(1) = count(4) And count(1) = count(5) _
               And count(1) = count(6) And count(1) = count(7) And count(1) = count(8) Then
                varErgebnis = count(1)
            Else
                varErgebnis = "bar code with errors detected"
            End If
        End If
        If count(0) = 9 Then
            If count(1) = count(2) And count(1) = count(3) And count(1) = count(4) And count(1) = count(5) _
               And count(1) = count(6) And count(1) = count(7) And count(1) = count(8) And count(1) = count(9) Then
                varErgebnis = count(1)
            Else
                varErgebnis = "bar code with errors detected"
            End If
        End If
        If count(0) = 10 Then
            If count(1) = count(2) And count(1) = count(3) And count(1) = count(4) And count(1) = count(5) _
               And count(1) = count(6) And count(1) = count(7) And count(1) = count(8) And count(1) = count(9) _
               And count(1) = count(10) Then
                varErgebnis = count(1)
            Else
                varErgebnis = "bar code with errors detected"
            End If
        End If
        If count(0) = 11 Then
            If count(1) = count(2) And count(1) = count(3) And count(1) = count(4) And count(1) = count(5) _
               And count(1) = count(6) And count(1) = count(7) And count(1) = count(8) And count(1) = count(9) _
               And count(1) = count(10) And count(1) = count(11) Then
                varErgebnis = count(1)
            Else
                varErgebnis = "bar code with errors detected"
            End If
        End If

        Return varErgebnis
    End Function

    Private Sub trbLevelBW_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbLevelBW.Scroll
        ' update the text display value of the track bar for black/white conversion barcode analysis 
        txtLevelBW.Text = trbLevelBW.Value
    End Sub

    ''' <summary>
    ''' CurrMoveOutPos is read before the row is deleted. From the removal on, NextFreePos treats
    ''' that position as free. Automatic operation is stopped so no belt check is queued between the
    ''' move-out steps.
    ''' </summary>
    Private Sub dgvInventory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvInventory.DoubleClick
        Dim msgContent As String
        Dim msgResult As Int32

        ' check if there are any items in the inventory 
        If dgvInventory.Rows.Count = 0 Then
            Exit Sub
        End If
        ' ask if user really wants to move out the article  line with a double klick maybe coincident
        msgContent = "Do you want to move out the following article:"
        msgContent = msgContent & vbCrLf & vbCrLf
        msgContent = msgContent & dgvInventory.Rows(dgvInventory.SelectedCells(0).RowIndex).Cells(0).Value & vbCrLf
        msgContent = msgContent & dgvInventory.Rows(dgvInventory.SelectedCells(0).RowIndex).Cells(1).Value & vbCrLf
        msgContent = msgContent & dgvInventory.Rows(dgvInventory.SelectedCells(0).RowIndex).Cells(3).Value & vbCrLf
        CurrMoveOutPos = dgvInventory.Rows(dgvInventory.SelectedCells(0).RowIndex).Cells(2).Value
        msgResult = MsgBox(msgContent, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "move out a stored article from the warehouse")
        If msgResult = MsgBoxResult.Ok Then
            ' stop automatic process
            tmrWatchDog.Enabled = False
            cmdStartOperation.Enabled = True
            cmdStopOperation.Enabled = False
            ManButtonsActive()
            'set data grid view row selected field, delete selected line
            dgvInventory.Rows(dgvInventory.SelectedCells(0).RowIndex).Selected = True
            dgvInventory.Rows.Remove(dgvInventory.Rows(dgvInventory.SelectedCells(0).RowIndex))
            ' do movement
            NewJob_OutY()
            NewJob_PathOut()
        End If
    End Sub

    ''' <summary>
    ''' Maps one symbol of nine runs (1 narrow, 2 wide) to "F" or "R" plus a digit; any other
    ''' pattern returns "error". ReadBarCode treats a first symbol from the R set as a line read
    ''' backwards.
    ''' </summary>
    Public Function resultEncoder(ByVal InputCode As String) As String
        ' function to convert the flank code to on dimensional color index 
        Dim string_result As String
        string_result = "error"
        If InputCode = "111221211" Then string_result = "F0"
        If InputCode = "211211112" Then string_result = "F1"
        If InputCode = "112211112" Then string_result = "F2"
        If InputCode = "212211111" Then string_result = "F3"
        If InputCode = "111221112" Then string_result = "F4"
        If InputCode = "211221111" Then string_result = "F5"
        If InputCode = "112221111" Then string_result = "F6"
        If InputCode = "111211212" Then string_result = "F7"
        If InputCode = "211211211" Then string_result = "F8"
        If InputCode = "112211211" Then string_result = "F9"

        If InputCode = "112122111" Then string_result = "R0"
        If InputCode = "211112112" Then string_result = "R1"
        If InputCode = "211112211" Then string_result = "R2"
        If InputCode = "111112212" Then string_result = "R3"
        If InputCode = "211122111" Then string_result = "R4"
        If InputCode = "111122112" Then string_result = "R5"
        If InputCode = "111122211" Then string_result = "R6"
        If InputCode = "212112111" Then string_result = "R7"
        If InputCode = "112112112" Then string_result = "R8"
        If InputCode = "112112211" Then string_result = "R9"
        Return string_result
    End Function

    ''' <summary>
    ''' Twelve rows means every entry of StorageSequenceList is in use. No belt check is queued
    ''' then, so no new pallet is taken in until an article is moved out.
    ''' </summary>
    Private Sub tmrWatchDog_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWatchDog.Tick

        ' if tool is full, for each movement storing mode a feedback message must show the warehouse is full up 
        If dgvInventory.RowCount < 12 Then
            lblFullInfo.Visible = False
            NewJob_CheckBeltPos1()
        Else
            lblFullInfo.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The job list grid is the queue: row 0 is always the job being handled, and only the
    ''' dispatcher, worker and finisher timers start or remove rows. The dispatcher turns itself off
    ''' before arming the worker, so only one job is taken at a time. The worker's interval is
    ''' copied from the job's delay column, so each job waits that many milliseconds before it runs.
    ''' With an empty list the dispatcher keeps ticking every 1000 ms and does nothing.
    ''' </summary>
    Private Sub tmrJobDispatcher_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrJobDispatcher.Tick
        ' get the first element in joblist with waiting over the job name field for data grid view
        If dgvJobList.RowCount() > 0 Then
            ' first stop the dispatcher timer 
            tmrJobDispatcher.Enabled = False
            ' first change the job status to en procedure
            dgvJobList.Rows(0).Cells(2).Value = "processing"
            ' globJobActionID selects the worker branch and stays set until that branch clears it.
            globJobActionID = dgvJobList.Rows(0).Cells(1).Value
            ' read the jobdelay time from job and pass it to the timer interval 
            tmrJobWorker.Interval = dgvJobList.Rows(0).Cells(4).Value
            tmrJobWorker.Enabled = True
        End If
    End Sub

    Private Sub tmrJobFinisher_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrJobFinisher.Tick
        Dim dirInfo As System.IO.DirectoryInfo
        Dim resFileArray() As System.IO.FileInfo
        Dim intMsgResult As Int32

        'check which job type is actualy running and the check for a special file condition
        ' stop job worker here and set job action id to null again 

        Select Case globJobActionID
            ' The finisher polls every 5000 ms. Any RoboTxtPic_*.jpg counts as the new picture,
            ' which is why job 3 must delete all pictures before the next capture. A leftover file
            ' would end the wait at once with an old image.
            Case 5
                ' waitng for generating new pic to the hard disk filing system
                ' get a list of all pictures in the startup directory by wildcard
                dirInfo = New System.IO.DirectoryInfo(Application.StartupPath)
                resFileArray = dirInfo.GetFiles("RoboTxtPic_*.jpg")
                ' look if at least one file is in the foldrer to test if the new picture has arrived
                If resFileArray.Count() = 0 Then
                    ' wait for new file 
                    globJobErrorWait = globJobErrorWait + 1
                    ' The status reads "error, retry <retries>.<waits>". For example, "error,
                    ' retry 1.3" is the third empty poll after the first repeat.
                    dgvJobList.Rows(0).Cells(2).Value = "error, retry " & globJobErrorRetry & "." & globJobErrorWait
                    ' if wait time exeeds max value first retry full action , if retry number si max stop with error message
                    If globJobErrorWait > 5 Then
                        globJobErrorRetry = globJobErrorRetry + 1
                        globJobErrorWait = 0
                        tmrJobFinisher.Enabled = False
                        tmrJobWorker.Enabled = True
                    End If
                    If globJobErrorRetry > 5 Then
                        '  here error eescalation  list case 5 wait for file
                        globJobActionID = 0
                        globJobErrorRetry = 0
                        tmrJobFinisher.Enabled = False
                        intMsgResult = MsgBox("No access to camera data, check connection or restart RoboTXT and retry.", MsgBoxStyle.Critical, "Robo TXT Error")
                        ' Clearing the grid drops every queued job, including any remaining
                        ' storing steps. Nothing here re-arms the dispatcher or the watchdog.
                        dgvJobList.Rows.Clear()
                    End If
                Else
                    globJobActionID = 0
                    tmrJobFinisher.Enabled = False
                    dgvJobList.Rows(0).Selected = True
                    dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))
                    'call the next job to be done 
                    Application.DoEvents()
                    tmrJobDispatcher.Enabled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Each branch clears globJobActionID before the next If is reached, so at most one branch acts
    ''' per tick. Each branch then removes row 0 and re-arms the dispatcher. With the dispatcher's
    ''' 1000 ms interval, one motion job plus its pause takes about 1000 + 500 + 1000 + 3000 = 5500
    ''' ms.
    ''' </summary>
    Private Sub tmrJobWorker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrJobWorker.Tick

        ' job action 1 pause, only remove the job from the list and call the next one
        If globJobActionID = 1 Then
            ' The pause job only waits: its delay is the time before it is removed and the next
            ' job starts.
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))
            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If

        Dim oResult As Object
        Dim ii As Int32
        Dim dirInfo As System.IO.DirectoryInfo
        Dim resFileArray() As System.IO.FileInfo
        ' find actual action to be done in sequence array list global integer 
        ' list of these action steps already known by schedule subs for each action 
        ' contains of: Jobaction id, Robot TXT action, Jobaction known duration  
        ' when action to do is known, action above the result of the action is certain exactly

        ' at the next Robo Txt call the first job with status "waiting" in the data grid view will be analysed and 
        ' put into this tick procedure 

        ' based on this system for every next step which could be called by action id from robot txt to the dgv, only one robot txt command by step
        ' should be necessary


        ' job action 3 delete all picture files from startup directory
        If globJobActionID = 3 Then

            ' get list of all filenames from to be deleted to array 
            dirInfo = New System.IO.DirectoryInfo(Application.StartupPath)
            ' This job comes after the show job and before the next capture. Job 5 counts any
            ' matching file as a new picture, so none may be left over.
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            resFileArray = dirInfo.GetFiles("RoboTxtPic_*.jpg")
            ' call filedelete procedure on all found pictures
            For ii = 0 To resFileArray.Length - 1
                resFileArray(ii).Delete()
            Next ii
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))
            'call the next job to be done 
            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' job action 4 show camera picture, with target image stored in the program startup folder with the name beginning "RoboTxtPic_"
        ' the value of the show picture procedure boolean function globErgebnis will show whether or not the procedure is finished 
        If globJobActionID = 4 Then

            ' get list of all picture filenames to array 
            dirInfo = New System.IO.DirectoryInfo(Application.StartupPath)
            Dim Datei As String
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            resFileArray = dirInfo.GetFiles("RoboTxtPic_*.jpg")
            ' call fileshow procedure on all found pictures
            For ii = 0 To resFileArray.Length - 1
                Datei = resFileArray(ii).Name
                ' show picture file in picture box 
                globErgebnis = ShowRoboPicture(Datei)
                ' if successfull show exit the loop 
                If globErgebnis = True Then
                    ' Setting ii to the last index ends the loop after the first picture that
                    ' loads.
                    ii = resFileArray.Length - 1
                End If

            Next ii
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))
            'call the next job to be done 
            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If


        ' job action id 5 get camera picture from robo txt hard disk, output to .jpg file and write the file ame to the storage 
        ' folderinfo from watcher function globErgebnis showing if the file is written and the folder is refreshed 
        ' a special configuration of the job error will be used to Manage file ready control
        If globJobActionID = 5 Then
            ' Action 5 keeps globJobActionID at 5 and hands over to the finisher, whose Select
            ' Case needs that value. On a retry the finisher re-arms this worker, which sends
            ' GetPicture again. The job row stays at the top until a picture file is found.
            tmrJobWorker.Enabled = False

            ' From here on, errors in the rest of this handler are skipped instead of raised.
            On Error Resume Next
            oResult = RoboTXT.TXT.GetPicture(globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            tmrJobFinisher.Interval = 5000
            globJobErrorWait = 0
            tmrJobFinisher.Enabled = True
        End If

        ' take camera image for automatic bar code data input
        If globJobActionID = 7 Then
            tmrJobWorker.Enabled = False

            ' show real time picture in mod picture box
            ' put the result to the aotomatic control result key field
            globJobActionID = 0
            txtBarCodeResult.Text = ReadBarCode()
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))
            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If


        ' job action 8 get digital input all and check for bit 0 = 0
        If globJobActionID = 8 Then
            ' The watchdog is stopped while the belt check runs so it cannot queue another check.
            ' It is re-armed below when bit 0 is 1, or by job 20 once a pallet has been stored,
            ' unless operation was stopped meanwhile (the Stop button is enabled only while it runs).
            tmrJobWorker.Enabled = False
            tmrWatchDog.Enabled = False
            globJobActionID = 0

            '    digital 20  input 4 - digital 19  input 3 - digital 18  input 2 - digital 17  input 1 
            '    digital 16  input 0 - digital 15  counter 3 - digital 14  counter 2 - digital 13  counter 1 
            '    digital 12  counter 0 - digital 11  key 3 - digital 10  key 2 - digital 9  key 1 - digital 8  key 0
            'ok here only fieldname no 1 
            'third byte from highest =  8 + 16 + 32 + 64 + 128 = 248
            'second byte from highest = 248 + 256 + 512 + 1024 = 2040
            'first byte from highest =  2040 + 4096 + 8192 = 14328
            oResult = RoboTXT.TXT.GetDigitalAll(globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            ' For a value below 256 the subtractions clear bits 7 down to 1, leaving only bit 0.
            ' Example: 13 becomes 5, then 1, so bit 0 is 1 and the watchdog simply resumes. 6
            ' becomes 2, then 0, and the storing sequence is queued.
            If oResult >= 128 Then oResult = oResult - 128
            If oResult >= 64 Then oResult = oResult - 64
            If oResult >= 32 Then oResult = oResult - 32
            If oResult >= 16 Then oResult = oResult - 16
            If oResult >= 8 Then oResult = oResult - 8
            If oResult >= 4 Then oResult = oResult - 4
            If oResult >= 2 Then oResult = oResult - 2
            If oResult >= 1 Then
                oResult = oResult - 1
                tmrWatchDog.Enabled = cmdStopOperation.Enabled
            Else
                ' do a pricture when a new pallet is detected in front of reader 
                NewJob_InwardsBelt()
                ' The decode job is queued before job 19, so txtBarCodeResult holds the result
                ' when the article is added. CurrMoveInPos is chosen right after, while the
                ' sequence is being queued, not when the jobs run. The inventory row only appears
                ' when job 19 runs. NewJob_PathIn reads CurrMoveInPos while queuing, so the whole
                ' route is fixed at this moment.
                NewJob_ReadBarCode()
                ' get next storage position from the next free cell 
                CurrMoveInPos = NextFreePos()

                ' add new job to inventory data grid view for bar code, created methode for later editing of item description 
                NewJob_AddInventory()
                NewJob_InZ()
                NewJob_InZ()
                NewJob_InZ()
                NewJob_InwardsBeltTime()
                NewJob_LiftY()
                NewJob_OutZ()
                NewJob_OutZ()
                NewJob_OutZ()
                NewJob_OutY()
                NewJob_OutY()
                NewJob_PathIn()
                NewJob_StoreFinished()
            End If

            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))
            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' job action 9 set digital output all actions bit n bs counter
        'digital 7  ZahnstangeXV - digital 6  ZahnstangeXR 
        'digital 5  ZahnstY2V - digital 4  ZahnstY2R
        'digital 3  ZahnstangeYV - digital 2  ZahnstangeYR 
        'digital 1  ZahnstangeZV - digital 0  ZahnstangeZR
        'invert output for set function 
        ' 1. Zahnstangerelais X one step forward (T_0)  = output 2 (1st ft interface)
        If globJobActionID = 9 Then
            ' Actions 9 to 18 each make one SetDigitalAll call with fixed values and remove their
            ' row. The pause job queued behind each one keeps the next command at least 3000 ms
            ' away.
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            oResult = RoboTXT.TXT.SetDigitalAll(1, 10, 2, 9, globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))

            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' 2. Zahnstangerelais X one step back   (T_1)  = output 4 (1st ft interface)
        If globJobActionID = 10 Then
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            oResult = RoboTXT.TXT.SetDigitalAll(8, 10, 3, 9, globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))

            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If


        ' 3. Zahnstangerelais Y one step forward (T_2)  = output 8 (1st ft interface)
        If globJobActionID = 11 Then
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            oResult = RoboTXT.TXT.SetDigitalAll(4, 10, 3, 9, globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))
            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' 4. Zahnstangerelais Y one step back   (T_3)  = output 16 (1st ft interface)
        If globJobActionID = 12 Then
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            oResult = RoboTXT.TXT.SetDigitalAll(16, 10, 4, 9, globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))
            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' 5. Zahnstangerelais Z one step forward (T_4)  = output 32 (1st ft interface)
        If globJobActionID = 13 Then
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            oResult = RoboTXT.TXT.SetDigitalAll(32, 10, 4, 9, globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))

            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' 6. Zahnstangerelais Z one step back   (T_5)  = output 64 (1st ft interface)
        If globJobActionID = 14 Then
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            oResult = RoboTXT.TXT.SetDigitalAll(128, 10, 5, 9, globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))

            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' 7. Zahnstangerelais Y2 one step forward (T_6)  = output 128 (1st ft interface)
        If globJobActionID = 15 Then
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            oResult = RoboTXT.TXT.SetDigitalAll(64, 10, 5, 9, globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))

            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' 8. Zahnstangerelais Y2 one step back   (T_7)  = output 256 (1st ft interface)
        ' into dispather series procedure contains step with 1 second wait time to avoid overstressing warehouse mechanics
        If globJobActionID = 16 Then
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            oResult = RoboTXT.TXT.SetDigitalAll(16, 1, 9, 9, globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))

            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' 9. Kompressor (T_8)  = output 1 (279 National Instruments)
        If globJobActionID = 17 Then
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            oResult = RoboTXT.TXT.SetDigitalAll(1, 2, 9, 9, globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))

            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' 10. Roboter Förderbandmotor bei M_0=0 (T_9)  = output 2 (1st ft interface)
        If globJobActionID = 18 Then
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            oResult = RoboTXT.TXT.SetDigitalAll(2, 5, 1, 9, globIntIpAndresseA, globIntIpAndresseB, globIntIpAndresseC, globIntIpAndresseD)
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))

            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' job more add article to inventory data grid view 
        If globJobActionID = 19 Then
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            ' The row is built from txtBarCodeResult and CurrMoveInPos as they stand now.
            ' NextFreePos counts the position as taken only once this row exists.
            dgvInventory.Rows.Add(txtBarCodeResult.Text, StockListItem(txtBarCodeResult.Text), CurrMoveInPos, Now)
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))

            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If
        ' job 20 store finished 
        If globJobActionID = 20 Then
            ' Job 20 re-arms the watchdog if operation was not stopped meanwhile, restarting the
            ' 8000 ms cycle of belt checks, so it must be the last job of a storing sequence.
            tmrJobWorker.Enabled = False
            globJobActionID = 0
            ' activate new JobActionSet with watchdog timer 
            tmrWatchDog.Enabled = cmdStopOperation.Enabled
            dgvJobList.Rows(0).Selected = True
            dgvJobList.Rows.Remove(dgvJobList.SelectedRows(0))
            Application.DoEvents()
            tmrJobDispatcher.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The belt check runs 500 ms after dispatch, followed by a 3000 ms pause.
    ''' </summary>
    Private Sub NewJob_CheckBeltPos1()
        ' add new job to look for a pallet on the first belt position
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 8, "waiting", "look for pallet on conveyor belt position  1", 500, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 3000, Now())

        ' start the dispatcher to work off the job list 
        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    ''' <summary>
    ''' The order is capture (5), show (4), delete files (3), decode (7), pause. Decoding works on
    ''' the image the show job put into pbxCameraImage. Resetting the retry counter keeps an earlier
    ''' failed capture from shortening this one.
    ''' </summary>
    Private Sub NewJob_ReadBarCode()
        'reset output picture boxes and clear text box 
        pbxCameraImageMod.Image = Nothing
        pbxCameraImage.Image = Nothing
        txtBarCodeResult.Text = ""

        'add new job to joblist for get picture from robotxt system 
        globJobSequenceNo = globJobSequenceNo + 1
        globJobErrorRetry = 0
        dgvJobList.Rows.Add(globJobSequenceNo, 5, "waiting", "get picture from RoboTXT", 1000, Now())

        ' add new job for show new picture 
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 4, "waiting", "show new picture", 5000, Now())

        ' add new job for deleting all camera pictures from hard disk
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 3, "waiting", "delete all RoboTXT pictures on system", 3000, Now())

        'add new job for bar code retrieval from camera picture
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 7, "waiting", "analyse bar code from camera image", 3000, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 1000, Now())

        ' start the dispatcher to work off the job list 
        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub NewJob_InwardsBelt()
        ' add new job to move the pallet on the belt to the bar code reader
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 9, "waiting", "move pallet on belt inwards to bar code reader", 500, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 3000, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub NewJob_InX()
        ' add new job to move the storage roboter inwards one X-position
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 10, "waiting", "move storage roboter inwards one X-position", 500, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 3000, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub NewJob_OutX()
        ' add new job to move the storage roboter outwards one X-position
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 11, "waiting", "move storage roboter outwards one X-position", 500, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 3000, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub NewJob_InY()
        ' add new job to move the storage roboter inwards one Y-position
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 12, "waiting", "move storage roboter inwards one Y-position", 500, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 3000, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub NewJob_OutY()
        ' add new job to move the storage roboter outwards one Y-position
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 13, "waiting", "move storage roboter outwards one Y-position", 500, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 3000, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub NewJob_InZ()
        ' add new job to move the storage roboter inwards one Z-position
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 14, "waiting", "move storage roboter inwards one Z-position", 500, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 3000, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub NewJob_OutZ()
        ' add new job to move the storage roboter outwards one Z-position
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 15, "waiting", "move storage roboter outwards one Z-position", 500, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 3000, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub NewJob_LiftY()
        ' add new job to move the storage roboter inwards and lift the Y-position
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 16, "waiting", "move storage roboter inwards and lift Y-position", 500, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 3000, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub NewJob_InwardsBeltTime()
        ' add new job to move the pallet on the belt to the storage roboter
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 17, "waiting", "move pallet on belt inwards to storage roboter", 500, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 3000, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub NewJob_OutwardsBelt()
        ' add new job to move the pallet on the belt outwards
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 18, "waiting", "move pallet on belt outwards", 500, Now())

        ' add new job for pause
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 1, "waiting", "pause", 3000, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    ''' <summary>
    ''' No pause is queued because job 19 only changes the inventory grid.
    ''' </summary>
    Private Sub NewJob_AddInventory()
        ' add new job to add the new article to the inventory
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 19, "waiting", "add new article to inventory", 500, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    Private Sub NewJob_StoreFinished()
        ' add new job to finish the storing operation
        globJobSequenceNo = globJobSequenceNo + 1
        dgvJobList.Rows.Add(globJobSequenceNo, 20, "waiting", "new article in warehouse, operation finished", 500, Now())

        Application.DoEvents()
        tmrJobDispatcher.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads CurrMoveInPos while queuing, so later changes do not alter queued jobs. Column A, B or
    ''' C gives 2, 4 or 6 InX steps, then one InX and one OutX. Row 1 to 4 climbs 0, 3, 5 or 7 InY
    ''' steps and descends 0, 2, 4 or 6 OutY steps after the pallet is put in. A code not starting
    ''' with A, B or C, such as "00", gets no column steps.
    ''' </summary>
    Private Sub NewJob_PathIn()
        ' move the storage roboter to the column of the storage position
        If Microsoft.VisualBasic.Left(CurrMoveInPos, 1) = "A" Then
            NewJob_InX()
            NewJob_InX()
        End If
        If Microsoft.VisualBasic.Left(CurrMoveInPos, 1) = "B" Then
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
        End If
        If Microsoft.VisualBasic.Left(CurrMoveInPos, 1) = "C" Then
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
        End If
        NewJob_InX()
        NewJob_OutX()
        ' move the storage roboter to the row of the storage position
        If Microsoft.VisualBasic.Right(CurrMoveInPos, 1) = "1" Then
            ' first row needs no Y movement
        End If
        If Microsoft.VisualBasic.Right(CurrMoveInPos, 1) = "2" Then
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
        End If
        If Microsoft.VisualBasic.Right(CurrMoveInPos, 1) = "3" Then
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
        End If
        If Microsoft.VisualBasic.Right(CurrMoveInPos, 1) = "4" Then
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
        End If
        ' put the pallet into the storage position
        NewJob_LiftY()
        NewJob_InZ()
        NewJob_InZ()
        NewJob_InZ()
        NewJob_OutY()
        NewJob_OutY()
        NewJob_OutZ()
        NewJob_OutZ()
        NewJob_OutZ()
        ' move the storage roboter back down
        If Microsoft.VisualBasic.Right(CurrMoveInPos, 1) = "1" Then
            ' first row needs no Y movement
        End If
        If Microsoft.VisualBasic.Right(CurrMoveInPos, 1) = "2" Then
            NewJob_OutY()
            NewJob_OutY()
        End If
        If Microsoft.VisualBasic.Right(CurrMoveInPos, 1) = "3" Then
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
        End If
        If Microsoft.VisualBasic.Right(CurrMoveInPos, 1) = "4" Then
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
        End If
        ' move the storage roboter back to the belt
        If Microsoft.VisualBasic.Left(CurrMoveInPos, 1) = "A" Then
            NewJob_OutX()
            NewJob_OutX()
        End If
        If Microsoft.VisualBasic.Left(CurrMoveInPos, 1) = "B" Then
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
        End If
        If Microsoft.VisualBasic.Left(CurrMoveInPos, 1) = "C" Then
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
        End If
        NewJob_InY()
        NewJob_LiftY()
        NewJob_OutY()
    End Sub

    ''' <summary>
    ''' Follows the same route for CurrMoveOutPos, but descends 1, 3, 5 or 7 OutY steps and ends by
    ''' setting the pallet on the belt and running it out. Example: B2 queues 4 + 1 InX, 1 OutX, 3
    ''' InY up and 3 OutY down.
    ''' </summary>
    Private Sub NewJob_PathOut()
        ' move the storage roboter to the column of the storage position
        If Microsoft.VisualBasic.Left(CurrMoveOutPos, 1) = "A" Then
            NewJob_InX()
            NewJob_InX()
        End If
        If Microsoft.VisualBasic.Left(CurrMoveOutPos, 1) = "B" Then
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
        End If
        If Microsoft.VisualBasic.Left(CurrMoveOutPos, 1) = "C" Then
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
            NewJob_InX()
        End If
        NewJob_InX()
        NewJob_OutX()
        ' move the storage roboter to the row of the storage position
        If Microsoft.VisualBasic.Right(CurrMoveOutPos, 1) = "1" Then
            ' first row needs no Y movement
        End If
        If Microsoft.VisualBasic.Right(CurrMoveOutPos, 1) = "2" Then
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
        End If
        If Microsoft.VisualBasic.Right(CurrMoveOutPos, 1) = "3" Then
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
        End If
        If Microsoft.VisualBasic.Right(CurrMoveOutPos, 1) = "4" Then
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
            NewJob_InY()
        End If
        ' take the pallet out of the storage position
        NewJob_InZ()
        NewJob_InZ()
        NewJob_InZ()
        NewJob_LiftY()
        NewJob_OutZ()
        NewJob_OutZ()
        NewJob_OutZ()
        ' move the storage roboter back down
        If Microsoft.VisualBasic.Right(CurrMoveOutPos, 1) = "1" Then NewJob_OutY()
        If Microsoft.VisualBasic.Right(CurrMoveOutPos, 1) = "2" Then
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
        End If
        If Microsoft.VisualBasic.Right(CurrMoveOutPos, 1) = "3" Then
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
        End If
        If Microsoft.VisualBasic.Right(CurrMoveOutPos, 1) = "4" Then
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
            NewJob_OutY()
        End If
        ' move the storage roboter back to the belt
        If Microsoft.VisualBasic.Left(CurrMoveOutPos, 1) = "A" Then
            NewJob_OutX()
            NewJob_OutX()
        End If
        If Microsoft.VisualBasic.Left(CurrMoveOutPos, 1) = "B" Then
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
        End If
        If Microsoft.VisualBasic.Left(CurrMoveOutPos, 1) = "C" Then
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
            NewJob_OutX()
        End If
        ' put the pallet on the belt and move it outwards
        NewJob_InY()
        NewJob_LiftY()
        NewJob_InZ()
        NewJob_InZ()
        NewJob_InZ()
        NewJob_OutY()
        NewJob_OutZ()
        NewJob_OutZ()
        NewJob_OutZ()
        NewJob_OutwardsBelt()
    End Sub

End Class
