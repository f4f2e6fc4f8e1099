<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHello
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents cmdGetCameraImage As System.Windows.Forms.Button
    Friend WithEvents pbxCameraImage As System.Windows.Forms.PictureBox
    Friend WithEvents cmdProgramEnd As System.Windows.Forms.Button

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdGetCameraImage = New System.Windows.Forms.Button()
        Me.cmdProgramEnd = New System.Windows.Forms.Button()
        Me.tmrJobFinisher = New System.Windows.Forms.Timer(Me.components)
        Me.tmrJobDispatcher = New System.Windows.Forms.Timer(Me.components)
        Me.cboKanalAuswahl = New System.Windows.Forms.ComboBox()
        Me.cmdCheckIP = New System.Windows.Forms.Button()
        Me.lblKanal = New System.Windows.Forms.Label()
        Me.tmrJobWorker = New System.Windows.Forms.Timer(Me.components)
        Me.dgvJobList = New System.Windows.Forms.DataGridView()
        Me.JobSequenceID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JobActionID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JobStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JobDiscription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JobDelayTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JobCreationTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.trbLevelBW = New System.Windows.Forms.TrackBar()
        Me.txtLevelBW = New System.Windows.Forms.TextBox()
        Me.txtBarCodeResult = New System.Windows.Forms.TextBox()
        Me.pbxCameraImageMod = New System.Windows.Forms.PictureBox()
        Me.pbxCameraImage = New System.Windows.Forms.PictureBox()
        Me.cmdBarCodeRetry = New System.Windows.Forms.Button()
        Me.tmrWatchDog = New System.Windows.Forms.Timer(Me.components)
        Me.cmdStartOperation = New System.Windows.Forms.Button()
        Me.cmdStopOperation = New System.Windows.Forms.Button()
        Me.cmdManInX = New System.Windows.Forms.Button()
        Me.cmdManOutX = New System.Windows.Forms.Button()
        Me.cmdManInY = New System.Windows.Forms.Button()
        Me.cmdManOutY = New System.Windows.Forms.Button()
        Me.cmdManInZ = New System.Windows.Forms.Button()
        Me.cmdManOutZ = New System.Windows.Forms.Button()
        Me.cmdManLiftY = New System.Windows.Forms.Button()
        Me.cmdManBeltIn = New System.Windows.Forms.Button()
        Me.cmdManBeltOut = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dgvInventory = New System.Windows.Forms.DataGridView()
        Me.ArticleBarCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ArticleDiscription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ArticlePosition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ArticleStorageDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblFullInfo = New System.Windows.Forms.Label()
        CType(Me.dgvJobList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbLevelBW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxCameraImageMod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxCameraImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvInventory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'cmdGetCameraImage
        Me.cmdGetCameraImage.Enabled = False
        Me.cmdGetCameraImage.Location = New System.Drawing.Point(12, 240)
        Me.cmdGetCameraImage.Name = "cmdGetCameraImage"
        Me.cmdGetCameraImage.Size = New System.Drawing.Size(198, 28)
        Me.cmdGetCameraImage.TabIndex = 1
        Me.cmdGetCameraImage.Text = "Man Get Camera Image"
        Me.cmdGetCameraImage.UseVisualStyleBackColor = True
        'cmdProgramEnd
        Me.cmdProgramEnd.Location = New System.Drawing.Point(12, 129)
        Me.cmdProgramEnd.Name = "cmdProgramEnd"
        Me.cmdProgramEnd.Size = New System.Drawing.Size(198, 28)
        Me.cmdProgramEnd.TabIndex = 4
        Me.cmdProgramEnd.Text = "End Program"
        Me.cmdProgramEnd.UseVisualStyleBackColor = True
        'tmrJobFinisher
        Me.tmrJobFinisher.Interval = 1000
        'tmrJobDispatcher
        Me.tmrJobDispatcher.Interval = 1000
        'cboKanalAuswahl
        Me.cboKanalAuswahl.FormattingEnabled = True
        Me.cboKanalAuswahl.Items.AddRange(New Object() {"192.168.7.2  -  USB", "192.168.8.2  -  WLAN", "192.168.9.2  -  Bluetooth"})
        Me.cboKanalAuswahl.Location = New System.Drawing.Point(12, 63)
        Me.cboKanalAuswahl.Name = "cboKanalAuswahl"
        Me.cboKanalAuswahl.Size = New System.Drawing.Size(198, 21)
        Me.cboKanalAuswahl.TabIndex = 5
        Me.cboKanalAuswahl.Text = "192.168.7.2  -  USB"
        'cmdCheckIP
        Me.cmdCheckIP.Location = New System.Drawing.Point(12, 95)
        Me.cmdCheckIP.Name = "cmdCheckIP"
        Me.cmdCheckIP.Size = New System.Drawing.Size(198, 28)
        Me.cmdCheckIP.TabIndex = 6
        Me.cmdCheckIP.Text = "Connect to RoboTXT"
        Me.cmdCheckIP.UseVisualStyleBackColor = True
        'lblKanal
        Me.lblKanal.AutoSize = True
        Me.lblKanal.ForeColor = System.Drawing.Color.Red
        Me.lblKanal.Location = New System.Drawing.Point(12, 47)
        Me.lblKanal.Name = "lblKanal"
        Me.lblKanal.Size = New System.Drawing.Size(141, 13)
        Me.lblKanal.TabIndex = 7
        Me.lblKanal.Text = "no active computer selected"
        'tmrJobWorker
        Me.tmrJobWorker.Interval = 1000
        'dgvJobList
        Me.dgvJobList.AllowUserToAddRows = False
        Me.dgvJobList.AllowUserToDeleteRows = False
        Me.dgvJobList.AllowUserToResizeRows = False
        Me.dgvJobList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvJobList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJobList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.JobSequenceID, Me.JobActionID, Me.JobStatus, Me.JobDiscription, Me.JobDelayTime, Me.JobCreationTime})
        Me.dgvJobList.Location = New System.Drawing.Point(12, 522)
        Me.dgvJobList.Name = "dgvJobList"
        Me.dgvJobList.ReadOnly = True
        Me.dgvJobList.Size = New System.Drawing.Size(848, 169)
        Me.dgvJobList.TabIndex = 17
        'JobSequenceID
        Me.JobSequenceID.Frozen = True
        Me.JobSequenceID.HeaderText = "JobSequenceID"
        Me.JobSequenceID.Name = "JobSequenceID"
        Me.JobSequenceID.ReadOnly = True
        Me.JobSequenceID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.JobSequenceID.Width = 90
        'JobActionID
        Me.JobActionID.Frozen = True
        Me.JobActionID.HeaderText = "JobActionID"
        Me.JobActionID.Name = "JobActionID"
        Me.JobActionID.ReadOnly = True
        Me.JobActionID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.JobActionID.Width = 70
        'JobStatus
        Me.JobStatus.Frozen = True
        Me.JobStatus.HeaderText = "JobStatus"
        Me.JobStatus.Name = "JobStatus"
        Me.JobStatus.ReadOnly = True
        Me.JobStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'JobDiscription
        Me.JobDiscription.Frozen = True
        Me.JobDiscription.HeaderText = "JobDiscription"
        Me.JobDiscription.Name = "JobDiscription"
        Me.JobDiscription.ReadOnly = True
        Me.JobDiscription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.JobDiscription.Width = 300
        'JobDelayTime
        Me.JobDelayTime.Frozen = True
        Me.JobDelayTime.HeaderText = "JobDelayTime"
        Me.JobDelayTime.Name = "JobDelayTime"
        Me.JobDelayTime.ReadOnly = True
        Me.JobDelayTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.JobDelayTime.Width = 80
        'JobCreationTime
        Me.JobCreationTime.Frozen = True
        Me.JobCreationTime.HeaderText = "JobCreationTime"
        Me.JobCreationTime.Name = "JobCreationTime"
        Me.JobCreationTime.ReadOnly = True
        Me.JobCreationTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.JobCreationTime.Width = 130
        'Label4
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 694)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(652, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "uses Fischertechnik Robo TXT-C-Programming-Kit-4-1-6, (c) 2015 fischertechnik, your RoboTXT controller must have equivalent firmware"
        'trbLevelBW
        Me.trbLevelBW.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trbLevelBW.Location = New System.Drawing.Point(951, 587)
        Me.trbLevelBW.Maximum = 255
        Me.trbLevelBW.Name = "trbLevelBW"
        Me.trbLevelBW.Size = New System.Drawing.Size(198, 42)
        Me.trbLevelBW.TabIndex = 35
        Me.trbLevelBW.TickFrequency = 5
        Me.trbLevelBW.Value = 127
        'txtLevelBW
        Me.txtLevelBW.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLevelBW.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtLevelBW.Location = New System.Drawing.Point(879, 600)
        Me.txtLevelBW.Name = "txtLevelBW"
        Me.txtLevelBW.ReadOnly = True
        Me.txtLevelBW.Size = New System.Drawing.Size(66, 20)
        Me.txtLevelBW.TabIndex = 36
        Me.txtLevelBW.Text = "127"
        Me.txtLevelBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtBarCodeResult
        Me.txtBarCodeResult.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBarCodeResult.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtBarCodeResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarCodeResult.Location = New System.Drawing.Point(879, 669)
        Me.txtBarCodeResult.Name = "txtBarCodeResult"
        Me.txtBarCodeResult.ReadOnly = True
        Me.txtBarCodeResult.Size = New System.Drawing.Size(270, 22)
        Me.txtBarCodeResult.TabIndex = 37
        Me.txtBarCodeResult.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'pbxCameraImageMod
        Me.pbxCameraImageMod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbxCameraImageMod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbxCameraImageMod.InitialImage = Nothing
        Me.pbxCameraImageMod.Location = New System.Drawing.Point(879, 324)
        Me.pbxCameraImageMod.Name = "pbxCameraImageMod"
        Me.pbxCameraImageMod.Size = New System.Drawing.Size(270, 220)
        Me.pbxCameraImageMod.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxCameraImageMod.TabIndex = 34
        Me.pbxCameraImageMod.TabStop = False
        'pbxCameraImage
        Me.pbxCameraImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbxCameraImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbxCameraImage.Location = New System.Drawing.Point(879, 63)
        Me.pbxCameraImage.Name = "pbxCameraImage"
        Me.pbxCameraImage.Size = New System.Drawing.Size(270, 220)
        Me.pbxCameraImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxCameraImage.TabIndex = 2
        Me.pbxCameraImage.TabStop = False
        'cmdBarCodeRetry
        Me.cmdBarCodeRetry.Enabled = False
        Me.cmdBarCodeRetry.Location = New System.Drawing.Point(12, 274)
        Me.cmdBarCodeRetry.Name = "cmdBarCodeRetry"
        Me.cmdBarCodeRetry.Size = New System.Drawing.Size(198, 28)
        Me.cmdBarCodeRetry.TabIndex = 38
        Me.cmdBarCodeRetry.Text = "Man Retry Bar Code Encoding"
        Me.cmdBarCodeRetry.UseVisualStyleBackColor = True
        'tmrWatchDog
        Me.tmrWatchDog.Interval = 1000
        'cmdStartOperation
        Me.cmdStartOperation.Enabled = False
        Me.cmdStartOperation.Location = New System.Drawing.Point(12, 163)
        Me.cmdStartOperation.Name = "cmdStartOperation"
        Me.cmdStartOperation.Size = New System.Drawing.Size(198, 28)
        Me.cmdStartOperation.TabIndex = 39
        Me.cmdStartOperation.Text = "Start Automatic Operation"
        Me.cmdStartOperation.UseVisualStyleBackColor = True
        'cmdStopOperation
        Me.cmdStopOperation.Enabled = False
        Me.cmdStopOperation.Location = New System.Drawing.Point(12, 197)
        Me.cmdStopOperation.Name = "cmdStopOperation"
        Me.cmdStopOperation.Size = New System.Drawing.Size(198, 28)
        Me.cmdStopOperation.TabIndex = 40
        Me.cmdStopOperation.Text = "Stop Automatic Operation"
        Me.cmdStopOperation.UseVisualStyleBackColor = True
        'cmdManInX
        Me.cmdManInX.Enabled = False
        Me.cmdManInX.Location = New System.Drawing.Point(12, 343)
        Me.cmdManInX.Name = "cmdManInX"
        Me.cmdManInX.Size = New System.Drawing.Size(93, 28)
        Me.cmdManInX.TabIndex = 41
        Me.cmdManInX.Text = "Man In X"
        Me.cmdManInX.UseVisualStyleBackColor = True
        'cmdManOutX
        Me.cmdManOutX.Enabled = False
        Me.cmdManOutX.Location = New System.Drawing.Point(117, 343)
        Me.cmdManOutX.Name = "cmdManOutX"
        Me.cmdManOutX.Size = New System.Drawing.Size(93, 28)
        Me.cmdManOutX.TabIndex = 42
        Me.cmdManOutX.Text = "Man Out X"
        Me.cmdManOutX.UseVisualStyleBackColor = True
        'cmdManInY
        Me.cmdManInY.Enabled = False
        Me.cmdManInY.Location = New System.Drawing.Point(12, 377)
        Me.cmdManInY.Name = "cmdManInY"
        Me.cmdManInY.Size = New System.Drawing.Size(93, 28)
        Me.cmdManInY.TabIndex = 43
        Me.cmdManInY.Text = "Man In Y"
        Me.cmdManInY.UseVisualStyleBackColor = True
        'cmdManOutY
        Me.cmdManOutY.Enabled = False
        Me.cmdManOutY.Location = New System.Drawing.Point(117, 377)
        Me.cmdManOutY.Name = "cmdManOutY"
        Me.cmdManOutY.Size = New System.Drawing.Size(93, 28)
        Me.cmdManOutY.TabIndex = 44
        Me.cmdManOutY.Text = "Man Out Y"
        Me.cmdManOutY.UseVisualStyleBackColor = True
        'cmdManInZ
        Me.cmdManInZ.Enabled = False
        Me.cmdManInZ.Location = New System.Drawing.Point(12, 448)
        Me.cmdManInZ.Name = "cmdManInZ"
        Me.cmdManInZ.Size = New System.Drawing.Size(93, 28)
        Me.cmdManInZ.TabIndex = 45
        Me.cmdManInZ.Text = "Man In Z"
        Me.cmdManInZ.UseVisualStyleBackColor = True
        'cmdManOutZ
        Me.cmdManOutZ.Enabled = False
        Me.cmdManOutZ.Location = New System.Drawing.Point(117, 448)
        Me.cmdManOutZ.Name = "cmdManOutZ"
        Me.cmdManOutZ.Size = New System.Drawing.Size(93, 28)
        Me.cmdManOutZ.TabIndex = 46
        Me.cmdManOutZ.Text = "Man Out Z"
        Me.cmdManOutZ.UseVisualStyleBackColor = True
        'cmdManLiftY
        Me.cmdManLiftY.Enabled = False
        Me.cmdManLiftY.Location = New System.Drawing.Point(12, 411)
        Me.cmdManLiftY.Name = "cmdManLiftY"
        Me.cmdManLiftY.Size = New System.Drawing.Size(93, 28)
        Me.cmdManLiftY.TabIndex = 47
        Me.cmdManLiftY.Text = "Man Lift Y"
        Me.cmdManLiftY.UseVisualStyleBackColor = True
        'cmdManBeltIn
        Me.cmdManBeltIn.Enabled = False
        Me.cmdManBeltIn.Location = New System.Drawing.Point(12, 309)
        Me.cmdManBeltIn.Name = "cmdManBeltIn"
        Me.cmdManBeltIn.Size = New System.Drawing.Size(93, 28)
        Me.cmdManBeltIn.TabIndex = 48
        Me.cmdManBeltIn.Text = "Man In Belt"
        Me.cmdManBeltIn.UseVisualStyleBackColor = True
        'cmdManBeltOut
        Me.cmdManBeltOut.Enabled = False
        Me.cmdManBeltOut.Location = New System.Drawing.Point(117, 308)
        Me.cmdManBeltOut.Name = "cmdManBeltOut"
        Me.cmdManBeltOut.Size = New System.Drawing.Size(93, 28)
        Me.cmdManBeltOut.TabIndex = 49
        Me.cmdManBeltOut.Text = "Man Out Belt"
        Me.cmdManBeltOut.UseVisualStyleBackColor = True
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 25)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "ft automatic Warehousing"
        'Label2
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(876, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "Raw Camera Image"
        'Label3
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(876, 308)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 13)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Modified Camera Image"
        'Label5
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(876, 571)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(227, 13)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "Camera Image Modification Level for Encoding"
        'Label6
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(876, 653)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 13)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Bar Code Encoding Result"
        'dgvInventory
        Me.dgvInventory.AllowUserToAddRows = False
        Me.dgvInventory.AllowUserToDeleteRows = False
        Me.dgvInventory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInventory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInventory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ArticleBarCode, Me.ArticleDiscription, Me.ArticlePosition, Me.ArticleStorageDate})
        Me.dgvInventory.Location = New System.Drawing.Point(228, 63)
        Me.dgvInventory.Name = "dgvInventory"
        Me.dgvInventory.Size = New System.Drawing.Size(632, 413)
        Me.dgvInventory.TabIndex = 55
        'ArticleBarCode
        Me.ArticleBarCode.HeaderText = "ArticleBarCode"
        Me.ArticleBarCode.Name = "ArticleBarCode"
        'ArticleDiscription
        Me.ArticleDiscription.HeaderText = "ArticleDiscription"
        Me.ArticleDiscription.Name = "ArticleDiscription"
        Me.ArticleDiscription.Width = 245
        'ArticlePosition
        Me.ArticlePosition.HeaderText = "ArticlePosition"
        Me.ArticlePosition.Name = "ArticlePosition"
        Me.ArticlePosition.Width = 80
        'ArticleStorageDate
        Me.ArticleStorageDate.HeaderText = "ArticleStorageDate"
        Me.ArticleStorageDate.Name = "ArticleStorageDate"
        Me.ArticleStorageDate.Width = 130
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 506)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(161, 13)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = "Job List for Dispatcher Operation"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(225, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "Inventory Overview"
        'lblFullInfo
        Me.lblFullInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFullInfo.AutoSize = True
        Me.lblFullInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFullInfo.ForeColor = System.Drawing.Color.Red
        Me.lblFullInfo.Location = New System.Drawing.Point(510, 9)
        Me.lblFullInfo.Name = "lblFullInfo"
        Me.lblFullInfo.Size = New System.Drawing.Size(350, 37)
        Me.lblFullInfo.TabIndex = 58
        Me.lblFullInfo.Text = "WAREHOUESE FULL"
        Me.lblFullInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFullInfo.Visible = False
        'frmHello
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1161, 716)
        Me.Controls.Add(Me.lblFullInfo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dgvInventory)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdManBeltOut)
        Me.Controls.Add(Me.cmdManBeltIn)
        Me.Controls.Add(Me.cmdManLiftY)
        Me.Controls.Add(Me.cmdManOutZ)
        Me.Controls.Add(Me.cmdManInZ)
        Me.Controls.Add(Me.cmdManOutY)
        Me.Controls.Add(Me.cmdManInY)
        Me.Controls.Add(Me.cmdManOutX)
        Me.Controls.Add(Me.cmdManInX)
        Me.Controls.Add(Me.cmdStopOperation)
        Me.Controls.Add(Me.cmdStartOperation)
        Me.Controls.Add(Me.cmdBarCodeRetry)
        Me.Controls.Add(Me.txtBarCodeResult)
        Me.Controls.Add(Me.txtLevelBW)
        Me.Controls.Add(Me.trbLevelBW)
        Me.Controls.Add(Me.pbxCameraImageMod)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dgvJobList)
        Me.Controls.Add(Me.lblKanal)
        Me.Controls.Add(Me.cmdCheckIP)
        Me.Controls.Add(Me.cboKanalAuswahl)
        Me.Controls.Add(Me.cmdProgramEnd)
        Me.Controls.Add(Me.pbxCameraImage)
        Me.Controls.Add(Me.cmdGetCameraImage)
        Me.Name = "frmHello"
        Me.Text = "Form1"
        CType(Me.dgvJobList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbLevelBW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxCameraImageMod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxCameraImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvInventory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tmrJobFinisher As System.Windows.Forms.Timer
    Friend WithEvents tmrJobDispatcher As System.Windows.Forms.Timer
    Friend WithEvents cboKanalAuswahl As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCheckIP As System.Windows.Forms.Button
    Friend WithEvents lblKanal As System.Windows.Forms.Label
    Friend WithEvents tmrJobWorker As System.Windows.Forms.Timer
    Friend WithEvents dgvJobList As System.Windows.Forms.DataGridView
    Friend WithEvents JobSequenceID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JobActionID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JobStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JobDiscription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JobDelayTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JobCreationTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pbxCameraImageMod As System.Windows.Forms.PictureBox
    Friend WithEvents trbLevelBW As System.Windows.Forms.TrackBar
    Friend WithEvents txtLevelBW As System.Windows.Forms.TextBox
    Friend WithEvents txtBarCodeResult As System.Windows.Forms.TextBox
    Friend WithEvents cmdBarCodeRetry As System.Windows.Forms.Button
    Friend WithEvents tmrWatchDog As System.Windows.Forms.Timer
    Friend WithEvents cmdStartOperation As System.Windows.Forms.Button
    Friend WithEvents cmdStopOperation As System.Windows.Forms.Button
    Friend WithEvents cmdManInX As System.Windows.Forms.Button
    Friend WithEvents cmdManOutX As System.Windows.Forms.Button
    Friend WithEvents cmdManInY As System.Windows.Forms.Button
    Friend WithEvents cmdManOutY As System.Windows.Forms.Button
    Friend WithEvents cmdManInZ As System.Windows.Forms.Button
    Friend WithEvents cmdManOutZ As System.Windows.Forms.Button
    Friend WithEvents cmdManLiftY As System.Windows.Forms.Button
    Friend WithEvents cmdManBeltIn As System.Windows.Forms.Button
    Friend WithEvents cmdManBeltOut As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dgvInventory As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ArticleBarCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ArticleDiscription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ArticlePosition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ArticleStorageDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblFullInfo As System.Windows.Forms.Label

End Class
