Imports System.Reflection

''' <summary>
''' Drives the program's main form as a user would, through the RoboTXT stand-in in stubs/. The
''' program reads and writes its files in its startup folder, which is the test host's folder here,
''' so the stand-in's files are made there too.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ProgramTests
    ''' <summary>
    ''' Relative file names in the tests resolve here because OpenProgram makes this folder the
    ''' current directory.
    ''' </summary>
    Private ReadOnly ProgramFolder As String = Application.StartupPath
    ''' <summary>
    ''' TearDown disposes this instance, so the default instance read in the next SetUp is a new
    ''' form with empty grids and job list.
    ''' </summary>
    Private form As RoboTXT_VB_BarCode.frmHello

    ' The symbols of digits 0 to 9 read forwards: nine bars and spaces from a bar, 1 narrow, 2 wide.
    Private Shared ReadOnly FSet() As String = {"111221211", "211211112", "112211112", "212211111", "111221112",
                                                "211221111", "112221111", "111211212", "211211211", "112211211"}

    <SetUp>
    Public Sub OpenProgram()
        ' This must come first: RemoveFiles, the copy below and every later relative name such as
        ' "RoboTXT.log" resolve against the current directory.
        Environment.CurrentDirectory = ProgramFolder
        RemoveFiles()
        ' When both folders are the same, StockList.txt is already in place, and TearDown leaves
        ' it there too.
        If ProgramFolder <> TestContext.CurrentContext.TestDirectory Then
            File.Copy(Path.Combine(TestContext.CurrentContext.TestDirectory, "StockList.txt"), "StockList.txt", True)
        End If
        ' Show raises the form's Load, and DoEvents lets pending messages run before a test starts
        ' clicking.
        form = RoboTXT_VB_BarCode.My.MyProject.Forms.frmHello
        form.Show()
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub CloseProgram()
        ' Files are removed after the form is gone, so the next test's LogLines count starts from
        ' no log at all.
        form.Dispose()
        RemoveFiles()
        If ProgramFolder <> TestContext.CurrentContext.TestDirectory Then File.Delete("StockList.txt")
    End Sub

    ''' <summary>
    ''' Deletes the saved pictures, log, inputs and camera picture. File.Delete does nothing for a
    ''' file that does not exist, so the fixed names need not be present.
    ''' </summary>
    Private Sub RemoveFiles()
        For Each name In Directory.GetFiles(ProgramFolder, "RoboTxtPic_*.jpg").Concat({"RoboTXT.log", "RoboTXT_inputs.txt", "RoboTXT_camera.jpg"})
            File.Delete(name)
        Next
    End Sub

    ''' <summary>
    ''' Runs the message loop on this STA thread so the form's timers and handlers keep working
    ''' while the condition is polled about every 10 ms. A condition that is already true returns at
    ''' once, and the deadline is checked only after a false result.
    ''' </summary>
    Private Shared Sub PumpUntil(done As Func(Of Boolean), seconds As Double)
        Dim stopAt = Now.AddSeconds(seconds)
        Do Until done()
            If Now > stopAt Then Assert.Fail("not reached within " & seconds & " s")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' The default text, with two spaces around each dash, is the one the connect test accepts; the
    ''' bare address is rejected.
    ''' </summary>
    Private Sub Connect(Optional address As String = "127.0.0.1  -  local")
        form.cboKanalAuswahl.Text = address
        form.cmdCheckIP.PerformClick()
    End Sub

    ''' <summary>
    ''' Returns an empty array until the program has written a log, so length checks can start at
    ''' zero.
    ''' </summary>
    Private Shared Function LogLines() As String()
        Return If(File.Exists("RoboTXT.log"), File.ReadAllLines("RoboTXT.log"), New String() {})
    End Function

    ''' <summary>
    ''' The second cell of each job list row is the action number, read in queue order.
    ''' </summary>
    Private Function Actions() As Integer()
        Return form.dgvJobList.Rows.Cast(Of DataGridViewRow)().Select(Function(row) CInt(row.Cells(1).Value)).ToArray()
    End Function

    ''' <summary>
    ''' The camera's picture: each code in a band of its own, 4 px a module, bars running top to bottom.
    ''' </summary>
    Private Shared Sub SaveCameraPicture(codes() As String, Optional mirrored As Boolean = False, Optional shade As Integer = 0)
        ' Shade sets the bars' grey level: 0 gives black, and 160 gives grey bars for the black
        ' and white level test.
        Using picture As New Bitmap(320, 240), g As Graphics = Graphics.FromImage(picture), ink As New SolidBrush(Color.FromArgb(shade, shade, shade))
            g.Clear(Color.White)
            For band = 0 To codes.Length - 1
                ' Bands share 200 px from y = 20, for example two codes get 100 px each. An empty
                ' array runs no band and leaves a white picture. x restarts at 58 for each band.
                Dim height = 200 \ codes.Length, x = 58
                For Each digit In codes(band)
                    For i = 0 To 8
                        ' Each element is 1 or 2, giving 4 or 8 px. Digit 4 ("111221112") gives
                        ' bar 4, space 4, bar 4, space 8, bar 8, space 4, bar 4, space 4, bar 8,
                        ' which is 48 px per digit. "4711" therefore spans 58 to 266.
                        Dim width = 4 * Val(FSet(Val(digit))(i))
                        ' Even elements are bars. Mirroring reflects each bar about the 320 px
                        ' width; odd elements are spaces and only advance x.
                        If i Mod 2 = 0 Then g.FillRectangle(ink, If(mirrored, 320 - x - width, x), 20 + band * height, width, height)
                        x += width
                    Next
                    ' A narrow 4 px gap separates one digit's symbol from the next.
                    x += 4
                Next
            Next
            picture.Save("RoboTXT_camera.jpg", Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>
    ''' The result text is taken once the job list has run empty, allowing up to 90 s.
    ''' </summary>
    Private Function ReadCode(button As Button) As String
        button.PerformClick()
        PumpUntil(Function() form.dgvJobList.RowCount = 0, 90)
        Return form.txtBarCodeResult.Text
    End Function

    ''' <summary>
    ''' The confirmation box is modal, so the reflected OnDoubleClick call does not return until the
    ''' box closes. The timer still ticks inside the modal loop every 300 ms, finds the box by its
    ''' caption and clicks the button labelled answer.
    ''' </summary>
    Private Sub DoubleClickInventory(answer As String)
        Using answerer As New Timer With {.Interval = 300}
            AddHandler answerer.Tick,
                Sub()
                    Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "move out a stored article from the warehouse")
                    If box IsNot Nothing Then box.Controls.OfType(Of Button)().First(Function(b) b.Text = answer).PerformClick()
                End Sub
            answerer.Start()
            ' OnDoubleClick is protected, so it is reached through reflection on Control.
            GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.dgvInventory, {EventArgs.Empty})
        End Using
    End Sub

    <Test>
    Public Sub StartShowsTheMainForm()
        Dim app As New RoboTXT_VB_BarCode.My.MyApplication()
        ' OnCreateMainForm and MainForm are protected. The main form must be the same default
        ' instance that SetUp showed.
        app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Assert.AreSame(form, app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app))
        StringAssert.StartsWith("RoboTXT warehousing ", form.Text)
        StringAssert.Contains(" [freeware for non commercial use] ", form.Text)
    End Sub

    <Test>
    Public Sub ConnectEnablesTheButtonsOnlyForAReachableAddress()
        Connect()
        Assert.AreEqual("127.0.0.1  -  local  -  as active computer", form.lblKanal.Text)
        ' The full list entry enables the buttons, and the bare address below disables them again
        ' and turns the label red.
        Assert.IsTrue(form.cmdManInX.Enabled AndAlso form.cmdGetCameraImage.Enabled AndAlso form.cmdStartOperation.Enabled)

        Connect("127.0.0.1")
        Assert.AreEqual("no active computer selected", form.lblKanal.Text)
        Assert.AreEqual(Color.Red, form.lblKanal.ForeColor)
        Assert.IsFalse(form.cmdManInX.Enabled OrElse form.cmdGetCameraImage.Enabled OrElse form.cmdStartOperation.Enabled)
    End Sub

    <Test>
    Public Sub ManualButtonsSwitchTheirOutputs()
        Connect()
        form.cmdManInX.PerformClick()
        ' One manual click queues action 10 followed by action 1.
        CollectionAssert.AreEqual({10, 1}, Actions())

        For Each button In {form.cmdManOutX, form.cmdManInY, form.cmdManOutY, form.cmdManInZ, form.cmdManOutZ,
                            form.cmdManLiftY, form.cmdManBeltIn, form.cmdManBeltOut}
            button.PerformClick()
        Next
        ' Nine buttons in all produce nine SetDigitalAll lines, expected in click order.
        PumpUntil(Function() LogLines().Length = 9, 90)
        CollectionAssert.AreEqual({"8 10 3 9", "4 10 3 9", "16 10 4 9", "32 10 4 9", "128 10 5 9", "64 10 5 9",
                                   "16 1 9 9", "1 2 9 9", "2 5 1 9"}.Select(Function(values) "SetDigitalAll " & values & " 127.0.0.1"), LogLines())
    End Sub

    <Test>
    Public Sub CameraPictureIsShownAndItsBarCodeRead()
        Connect()
        SaveCameraPicture({"4711"})
        Assert.AreEqual("4711", ReadCode(form.cmdGetCameraImage))
        Assert.IsNotNull(form.pbxCameraImage.Image)
        Assert.IsNotNull(form.pbxCameraImageMod.Image)
        ' Reading the code keeps no RoboTxtPic_ snapshot in the folder.
        Assert.IsEmpty(Directory.GetFiles(ProgramFolder, "RoboTxtPic_*.jpg"))

        SaveCameraPicture({"4711"}, mirrored:=True)
        ' Mirrored bars still read as 4711.
        Assert.AreEqual("4711", ReadCode(form.cmdBarCodeRetry))

        SaveCameraPicture({"4711", "2468"})
        ' Two different codes in separate bands give the error text, not either code.
        Assert.AreEqual("bar code with errors detected", ReadCode(form.cmdBarCodeRetry))

        SaveCameraPicture({})
        ' A blank picture yields the no code text.
        Assert.AreEqual("no bar code detected", ReadCode(form.cmdBarCodeRetry))
    End Sub

    <Test>
    Public Sub BlackAndWhiteLevelDecidesWhatIsABar()
        form.trbLevelBW.Value = 200
        ' Setting Value does not raise Scroll, so OnScroll is invoked to make the text box follow.
        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.trbLevelBW, {EventArgs.Empty})
        Assert.AreEqual("200", form.txtLevelBW.Text)

        ' Grey bars of 160 count as white at the default level of 127.
        Connect()
        ' At level 200, bars of 160 are dark enough to count as bars.
        SaveCameraPicture({"2468"}, shade:=160)
        Assert.AreEqual("2468", ReadCode(form.cmdGetCameraImage))
    End Sub

    <Test>
    Public Sub AutomaticOperationStoresAPalletAtA1()
        Connect()
        ' With inputs "0" and code 4711 the pallet is stored as a blue pallet at A1.
        File.WriteAllText("RoboTXT_inputs.txt", "0")
        SaveCameraPicture({"4711"})
        form.cmdStartOperation.PerformClick()
        PumpUntil(Function() form.dgvInventory.RowCount = 1, 120)

        Dim row = form.dgvInventory.Rows(0)
        Assert.AreEqual({"4711", "blue pallet", "A1"}, {row.Cells(0).Value, row.Cells(1).Value, row.Cells(2).Value})
        ' The stored time must lie within two minutes of now.
        Assert.That(CDate(row.Cells(3).Value), [Is].EqualTo(Now).Within(2).Minutes)
        Assert.AreEqual(20, Actions().Last())
        Assert.Contains("SetDigitalAll 1 10 2 9 127.0.0.1", LogLines())

        ' Stopped before job 20 ends the sequence, no belt check follows it.
        form.cmdStopOperation.PerformClick()
        PumpUntil(Function() form.dgvJobList.RowCount = 0, 300)
        Dim stopAt = Now.AddSeconds(10)
        ' Pumps for ten seconds to show nothing is queued after the stop; the 15 s limit exceeds
        ' that wait.
        PumpUntil(Function() Now > stopAt, 15)
        Assert.AreEqual(0, form.dgvJobList.RowCount)
        Assert.AreEqual(1, LogLines().Count(Function(line) line.StartsWith("GetDigitalAll")))
    End Sub

    <Test>
    Public Sub AutomaticOperationTakesTheFirstFreePositionOfTheFillOrder()
        ' A1 and B1 are taken, so A2 is the first free place in the fill order listed in the full
        ' warehouse test.
        form.dgvInventory.Rows.Add("1234", "red box", "A1", Now)
        form.dgvInventory.Rows.Add("1234", "red box", "B1", Now)
        Connect()
        File.WriteAllText("RoboTXT_inputs.txt", "2")
        SaveCameraPicture({"2468"})
        form.cmdStartOperation.PerformClick()
        PumpUntil(Function() form.dgvInventory.RowCount = 3, 120)
        Assert.AreEqual({"2468", "green crate", "A2"}, {form.dgvInventory.Rows(2).Cells(0).Value, form.dgvInventory.Rows(2).Cells(1).Value, form.dgvInventory.Rows(2).Cells(2).Value})
    End Sub

    <Test>
    Public Sub AutomaticOperationWithoutPalletOnlyChecksAgainUntilStopped()
        Connect()
        ' No inputs file is written, so the first check finds no pallet.
        form.cmdStartOperation.PerformClick()
        PumpUntil(Function() LogLines().Length = 1, 20)
        Assert.AreEqual("GetDigitalAll 1 127.0.0.1", LogLines()(0))
        CollectionAssert.AreEqual({1}, Actions())

        ' Stopped while the next check is queued, that check is the last.
        PumpUntil(Function() Actions().Contains(8), 20)
        form.cmdStopOperation.PerformClick()
        Dim stopAt = Now.AddSeconds(14)
        PumpUntil(Function() Now > stopAt, 15)
        ' Only the first check and the one queued before the stop are logged.
        Assert.AreEqual(2, LogLines().Length)
    End Sub

    <Test>
    Public Sub AutomaticOperationOfAFullWarehouseChecksNoBelt()
        ' These twelve positions fill the warehouse in its fill order.
        For Each position In {"A1", "A2", "B1", "A3", "B2", "C1", "A4", "B3", "C2", "B4", "C3", "C4"}
            form.dgvInventory.Rows.Add("1234", "red box", position, Now)
        Next
        Connect()
        form.cmdStartOperation.PerformClick()
        PumpUntil(Function() form.lblFullInfo.Visible, 15)
        Assert.AreEqual(0, form.dgvJobList.RowCount)
    End Sub

    <Test>
    Public Sub DoubleClickMovesAnArticleOutWhenConfirmed()
        form.dgvInventory.Rows.Add("1234", "red box", "A1", Now)
        form.dgvInventory.Rows.Add("4711", "blue pallet", "B2", Now)
        ' Selecting a cell of row 1 makes the B2 article the one to move out.
        form.dgvInventory.CurrentCell = form.dgvInventory.Rows(1).Cells(1)

        DoubleClickInventory("Cancel")
        Assert.AreEqual(2, form.dgvInventory.RowCount)
        ' Cancel leaves both rows in place and queues no job.
        Assert.AreEqual(0, form.dgvJobList.RowCount)

        DoubleClickInventory("OK")
        Assert.AreEqual(1, form.dgvInventory.RowCount)
        ' OK removes the B2 row, and the queued actions, with action 1 filtered out, must match
        ' the route below.
        Assert.AreEqual("A1", form.dgvInventory.Rows(0).Cells(2).Value)
        ' Out of B2: to column B, up to row 2, take the pallet, down, back, onto the belt and out.
        CollectionAssert.AreEqual({13, 10, 10, 10, 10, 10, 11, 12, 12, 12, 14, 14, 14, 16, 15, 15, 15, 13, 13, 13,
                                   11, 11, 11, 11, 12, 16, 14, 14, 14, 13, 15, 15, 15, 18}, Actions().Where(Function(action) action <> 1))
    End Sub
End Class
