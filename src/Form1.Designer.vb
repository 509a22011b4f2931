<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.wmPlayer = New AxWMPLib.AxWindowsMediaPlayer()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnRename = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblTotalFiles = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblCurrentFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.itmChooseMP3Directory = New System.Windows.Forms.ToolStripMenuItem()
        Me.itmFileNameFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.itmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.itmAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkAutoStart = New System.Windows.Forms.CheckBox()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnMove = New System.Windows.Forms.Button()
        Me.grpV1Wma = New System.Windows.Forms.GroupBox()
        Me.btnV1Clear = New System.Windows.Forms.Button()
        Me.btnSaveID3v1 = New System.Windows.Forms.Button()
        Me.btnCopyToID3v2 = New System.Windows.Forms.Button()
        Me.txtV1Track = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboV1Genre = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtV1Year = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtV1Comment = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtV1Album = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtV1Artist = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtV1Title = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpV2 = New System.Windows.Forms.GroupBox()
        Me.btnV2Clear = New System.Windows.Forms.Button()
        Me.btnSaveID3v2 = New System.Windows.Forms.Button()
        Me.btnCopyToID3v1 = New System.Windows.Forms.Button()
        Me.txtV2LinkTo = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtV2Encoder = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtV2Copyright = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtV2OrigArtist = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtV2Track = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboV2Genre = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtV2Year = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtV2Comment = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtV2Album = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtV2Artist = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtV2Title = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        CType(Me.wmPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.grpV1Wma.SuspendLayout()
        Me.grpV2.SuspendLayout()
        Me.SuspendLayout()
        '
        'wmPlayer
        '
        Me.wmPlayer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wmPlayer.Enabled = True
        Me.wmPlayer.Location = New System.Drawing.Point(12, 598)
        Me.wmPlayer.Name = "wmPlayer"
        Me.wmPlayer.OcxState = CType(resources.GetObject("wmPlayer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmPlayer.Size = New System.Drawing.Size(375, 44)
        Me.wmPlayer.TabIndex = 0
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(130, 567)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(35, 23)
        Me.btnNext.TabIndex = 13
        Me.btnNext.Text = ">>"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnRename
        '
        Me.btnRename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRename.Location = New System.Drawing.Point(171, 567)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(58, 23)
        Me.btnRename.TabIndex = 15
        Me.btnRename.Text = "Rename"
        Me.btnRename.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(299, 567)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(60, 23)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTotalFiles, Me.lblCurrentFile})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 645)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(399, 22)
        Me.StatusStrip1.TabIndex = 17
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblTotalFiles
        '
        Me.lblTotalFiles.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.lblTotalFiles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblTotalFiles.Name = "lblTotalFiles"
        Me.lblTotalFiles.Size = New System.Drawing.Size(4, 17)
        '
        'lblCurrentFile
        '
        Me.lblCurrentFile.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.lblCurrentFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblCurrentFile.Name = "lblCurrentFile"
        Me.lblCurrentFile.Size = New System.Drawing.Size(4, 17)
        Me.lblCurrentFile.ToolTipText = "If you can't see the filename, make the window wider."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.itmAbout})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(399, 24)
        Me.MenuStrip1.TabIndex = 18
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.itmChooseMP3Directory, Me.itmFileNameFormat, Me.ToolStripMenuItem1, Me.itmExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'itmChooseMP3Directory
        '
        Me.itmChooseMP3Directory.Name = "itmChooseMP3Directory"
        Me.itmChooseMP3Directory.Size = New System.Drawing.Size(191, 22)
        Me.itmChooseMP3Directory.Text = "Choose MP3 Directory"
        '
        'itmFileNameFormat
        '
        Me.itmFileNameFormat.Name = "itmFileNameFormat"
        Me.itmFileNameFormat.Size = New System.Drawing.Size(191, 22)
        Me.itmFileNameFormat.Text = "File Name Format"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(188, 6)
        '
        'itmExit
        '
        Me.itmExit.Name = "itmExit"
        Me.itmExit.Size = New System.Drawing.Size(191, 22)
        Me.itmExit.Text = "Exit"
        '
        'itmAbout
        '
        Me.itmAbout.Name = "itmAbout"
        Me.itmAbout.Size = New System.Drawing.Size(48, 20)
        Me.itmAbout.Text = "About"
        '
        'chkAutoStart
        '
        Me.chkAutoStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAutoStart.AutoSize = True
        Me.chkAutoStart.Location = New System.Drawing.Point(12, 571)
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.chkAutoStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoStart.Size = New System.Drawing.Size(71, 17)
        Me.chkAutoStart.TabIndex = 19
        Me.chkAutoStart.Text = "Auto-Play"
        Me.chkAutoStart.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrevious.Location = New System.Drawing.Point(89, 567)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(35, 23)
        Me.btnPrevious.TabIndex = 20
        Me.btnPrevious.Text = "<<"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'btnMove
        '
        Me.btnMove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMove.Location = New System.Drawing.Point(235, 567)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(58, 23)
        Me.btnMove.TabIndex = 23
        Me.btnMove.Text = "Move"
        Me.btnMove.UseVisualStyleBackColor = True
        '
        'grpV1Wma
        '
        Me.grpV1Wma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpV1Wma.Controls.Add(Me.btnV1Clear)
        Me.grpV1Wma.Controls.Add(Me.btnSaveID3v1)
        Me.grpV1Wma.Controls.Add(Me.btnCopyToID3v2)
        Me.grpV1Wma.Controls.Add(Me.txtV1Track)
        Me.grpV1Wma.Controls.Add(Me.Label7)
        Me.grpV1Wma.Controls.Add(Me.cboV1Genre)
        Me.grpV1Wma.Controls.Add(Me.Label6)
        Me.grpV1Wma.Controls.Add(Me.txtV1Year)
        Me.grpV1Wma.Controls.Add(Me.Label5)
        Me.grpV1Wma.Controls.Add(Me.txtV1Comment)
        Me.grpV1Wma.Controls.Add(Me.Label4)
        Me.grpV1Wma.Controls.Add(Me.txtV1Album)
        Me.grpV1Wma.Controls.Add(Me.Label3)
        Me.grpV1Wma.Controls.Add(Me.txtV1Artist)
        Me.grpV1Wma.Controls.Add(Me.Label2)
        Me.grpV1Wma.Controls.Add(Me.txtV1Title)
        Me.grpV1Wma.Controls.Add(Me.Label1)
        Me.grpV1Wma.Location = New System.Drawing.Point(12, 27)
        Me.grpV1Wma.Name = "grpV1Wma"
        Me.grpV1Wma.Size = New System.Drawing.Size(375, 185)
        Me.grpV1Wma.TabIndex = 24
        Me.grpV1Wma.TabStop = False
        Me.grpV1Wma.Text = "ID3v1 Information"
        '
        'btnV1Clear
        '
        Me.btnV1Clear.Location = New System.Drawing.Point(274, 150)
        Me.btnV1Clear.Name = "btnV1Clear"
        Me.btnV1Clear.Size = New System.Drawing.Size(75, 23)
        Me.btnV1Clear.TabIndex = 39
        Me.btnV1Clear.Text = "Clear"
        Me.btnV1Clear.UseVisualStyleBackColor = True
        '
        'btnSaveID3v1
        '
        Me.btnSaveID3v1.Location = New System.Drawing.Point(170, 150)
        Me.btnSaveID3v1.Name = "btnSaveID3v1"
        Me.btnSaveID3v1.Size = New System.Drawing.Size(98, 23)
        Me.btnSaveID3v1.TabIndex = 38
        Me.btnSaveID3v1.Text = "Save ID3v1"
        Me.btnSaveID3v1.UseVisualStyleBackColor = True
        '
        'btnCopyToID3v2
        '
        Me.btnCopyToID3v2.Location = New System.Drawing.Point(66, 150)
        Me.btnCopyToID3v2.Name = "btnCopyToID3v2"
        Me.btnCopyToID3v2.Size = New System.Drawing.Size(98, 23)
        Me.btnCopyToID3v2.TabIndex = 37
        Me.btnCopyToID3v2.Text = "Copy to ID3v2"
        Me.btnCopyToID3v2.UseVisualStyleBackColor = True
        '
        'txtV1Track
        '
        Me.txtV1Track.Location = New System.Drawing.Point(318, 124)
        Me.txtV1Track.MaxLength = 2
        Me.txtV1Track.Name = "txtV1Track"
        Me.txtV1Track.Size = New System.Drawing.Size(43, 20)
        Me.txtV1Track.TabIndex = 36
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(274, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Track:"
        '
        'cboV1Genre
        '
        Me.cboV1Genre.FormattingEnabled = True
        Me.cboV1Genre.Location = New System.Drawing.Point(151, 122)
        Me.cboV1Genre.Name = "cboV1Genre"
        Me.cboV1Genre.Size = New System.Drawing.Size(117, 21)
        Me.cboV1Genre.TabIndex = 34
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(106, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Genre:"
        '
        'txtV1Year
        '
        Me.txtV1Year.Location = New System.Drawing.Point(66, 123)
        Me.txtV1Year.MaxLength = 4
        Me.txtV1Year.Name = "txtV1Year"
        Me.txtV1Year.Size = New System.Drawing.Size(34, 20)
        Me.txtV1Year.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Year:"
        '
        'txtV1Comment
        '
        Me.txtV1Comment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV1Comment.Location = New System.Drawing.Point(66, 97)
        Me.txtV1Comment.MaxLength = 30
        Me.txtV1Comment.Name = "txtV1Comment"
        Me.txtV1Comment.Size = New System.Drawing.Size(295, 20)
        Me.txtV1Comment.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Comment:"
        '
        'txtV1Album
        '
        Me.txtV1Album.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV1Album.Location = New System.Drawing.Point(66, 71)
        Me.txtV1Album.MaxLength = 30
        Me.txtV1Album.Name = "txtV1Album"
        Me.txtV1Album.Size = New System.Drawing.Size(295, 20)
        Me.txtV1Album.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Album:"
        '
        'txtV1Artist
        '
        Me.txtV1Artist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV1Artist.Location = New System.Drawing.Point(66, 45)
        Me.txtV1Artist.MaxLength = 30
        Me.txtV1Artist.Name = "txtV1Artist"
        Me.txtV1Artist.Size = New System.Drawing.Size(295, 20)
        Me.txtV1Artist.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Artist:"
        '
        'txtV1Title
        '
        Me.txtV1Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV1Title.Location = New System.Drawing.Point(66, 19)
        Me.txtV1Title.MaxLength = 30
        Me.txtV1Title.Name = "txtV1Title"
        Me.txtV1Title.Size = New System.Drawing.Size(295, 20)
        Me.txtV1Title.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Title:"
        '
        'grpV2
        '
        Me.grpV2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpV2.Controls.Add(Me.btnV2Clear)
        Me.grpV2.Controls.Add(Me.btnSaveID3v2)
        Me.grpV2.Controls.Add(Me.btnCopyToID3v1)
        Me.grpV2.Controls.Add(Me.txtV2LinkTo)
        Me.grpV2.Controls.Add(Me.Label19)
        Me.grpV2.Controls.Add(Me.txtV2Encoder)
        Me.grpV2.Controls.Add(Me.Label18)
        Me.grpV2.Controls.Add(Me.txtV2Copyright)
        Me.grpV2.Controls.Add(Me.Label17)
        Me.grpV2.Controls.Add(Me.txtV2OrigArtist)
        Me.grpV2.Controls.Add(Me.Label15)
        Me.grpV2.Controls.Add(Me.txtV2Track)
        Me.grpV2.Controls.Add(Me.Label8)
        Me.grpV2.Controls.Add(Me.cboV2Genre)
        Me.grpV2.Controls.Add(Me.Label9)
        Me.grpV2.Controls.Add(Me.txtV2Year)
        Me.grpV2.Controls.Add(Me.Label10)
        Me.grpV2.Controls.Add(Me.txtV2Comment)
        Me.grpV2.Controls.Add(Me.Label11)
        Me.grpV2.Controls.Add(Me.txtV2Album)
        Me.grpV2.Controls.Add(Me.Label12)
        Me.grpV2.Controls.Add(Me.txtV2Artist)
        Me.grpV2.Controls.Add(Me.Label13)
        Me.grpV2.Controls.Add(Me.txtV2Title)
        Me.grpV2.Controls.Add(Me.Label14)
        Me.grpV2.Location = New System.Drawing.Point(12, 218)
        Me.grpV2.Name = "grpV2"
        Me.grpV2.Size = New System.Drawing.Size(375, 343)
        Me.grpV2.TabIndex = 25
        Me.grpV2.TabStop = False
        Me.grpV2.Text = "ID3v2 Information"
        '
        'btnV2Clear
        '
        Me.btnV2Clear.Location = New System.Drawing.Point(274, 311)
        Me.btnV2Clear.Name = "btnV2Clear"
        Me.btnV2Clear.Size = New System.Drawing.Size(75, 23)
        Me.btnV2Clear.TabIndex = 49
        Me.btnV2Clear.Text = "Clear"
        Me.btnV2Clear.UseVisualStyleBackColor = True
        '
        'btnSaveID3v2
        '
        Me.btnSaveID3v2.Location = New System.Drawing.Point(170, 311)
        Me.btnSaveID3v2.Name = "btnSaveID3v2"
        Me.btnSaveID3v2.Size = New System.Drawing.Size(98, 23)
        Me.btnSaveID3v2.TabIndex = 48
        Me.btnSaveID3v2.Text = "Save ID3v2"
        Me.btnSaveID3v2.UseVisualStyleBackColor = True
        '
        'btnCopyToID3v1
        '
        Me.btnCopyToID3v1.Location = New System.Drawing.Point(66, 311)
        Me.btnCopyToID3v1.Name = "btnCopyToID3v1"
        Me.btnCopyToID3v1.Size = New System.Drawing.Size(98, 23)
        Me.btnCopyToID3v1.TabIndex = 47
        Me.btnCopyToID3v1.Text = "Copy to ID3v1"
        Me.btnCopyToID3v1.UseVisualStyleBackColor = True
        '
        'txtV2LinkTo
        '
        Me.txtV2LinkTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV2LinkTo.Location = New System.Drawing.Point(66, 285)
        Me.txtV2LinkTo.Name = "txtV2LinkTo"
        Me.txtV2LinkTo.Size = New System.Drawing.Size(295, 20)
        Me.txtV2LinkTo.TabIndex = 46
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(14, 288)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 13)
        Me.Label19.TabIndex = 45
        Me.Label19.Text = "Link To:"
        '
        'txtV2Encoder
        '
        Me.txtV2Encoder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV2Encoder.Location = New System.Drawing.Point(66, 259)
        Me.txtV2Encoder.Name = "txtV2Encoder"
        Me.txtV2Encoder.Size = New System.Drawing.Size(295, 20)
        Me.txtV2Encoder.TabIndex = 44
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 262)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 13)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Encoder:"
        '
        'txtV2Copyright
        '
        Me.txtV2Copyright.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV2Copyright.Location = New System.Drawing.Point(66, 233)
        Me.txtV2Copyright.Name = "txtV2Copyright"
        Me.txtV2Copyright.Size = New System.Drawing.Size(295, 20)
        Me.txtV2Copyright.TabIndex = 42
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 236)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 13)
        Me.Label17.TabIndex = 41
        Me.Label17.Text = "Copyright:"
        '
        'txtV2OrigArtist
        '
        Me.txtV2OrigArtist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV2OrigArtist.Location = New System.Drawing.Point(66, 207)
        Me.txtV2OrigArtist.Name = "txtV2OrigArtist"
        Me.txtV2OrigArtist.Size = New System.Drawing.Size(295, 20)
        Me.txtV2OrigArtist.TabIndex = 38
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(2, 210)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 13)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "Orig. Artist:"
        '
        'txtV2Track
        '
        Me.txtV2Track.Location = New System.Drawing.Point(318, 98)
        Me.txtV2Track.Name = "txtV2Track"
        Me.txtV2Track.Size = New System.Drawing.Size(43, 20)
        Me.txtV2Track.TabIndex = 36
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(274, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Track:"
        '
        'cboV2Genre
        '
        Me.cboV2Genre.FormattingEnabled = True
        Me.cboV2Genre.Location = New System.Drawing.Point(151, 97)
        Me.cboV2Genre.Name = "cboV2Genre"
        Me.cboV2Genre.Size = New System.Drawing.Size(117, 21)
        Me.cboV2Genre.TabIndex = 34
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(106, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Genre:"
        '
        'txtV2Year
        '
        Me.txtV2Year.Location = New System.Drawing.Point(66, 97)
        Me.txtV2Year.Name = "txtV2Year"
        Me.txtV2Year.Size = New System.Drawing.Size(34, 20)
        Me.txtV2Year.TabIndex = 32
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Year:"
        '
        'txtV2Comment
        '
        Me.txtV2Comment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV2Comment.Location = New System.Drawing.Point(66, 124)
        Me.txtV2Comment.Multiline = True
        Me.txtV2Comment.Name = "txtV2Comment"
        Me.txtV2Comment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtV2Comment.Size = New System.Drawing.Size(295, 77)
        Me.txtV2Comment.TabIndex = 30
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 127)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Comment:"
        '
        'txtV2Album
        '
        Me.txtV2Album.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV2Album.Location = New System.Drawing.Point(66, 71)
        Me.txtV2Album.Name = "txtV2Album"
        Me.txtV2Album.Size = New System.Drawing.Size(295, 20)
        Me.txtV2Album.TabIndex = 28
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(21, 74)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Album:"
        '
        'txtV2Artist
        '
        Me.txtV2Artist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV2Artist.Location = New System.Drawing.Point(66, 45)
        Me.txtV2Artist.Name = "txtV2Artist"
        Me.txtV2Artist.Size = New System.Drawing.Size(295, 20)
        Me.txtV2Artist.TabIndex = 26
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(27, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Artist:"
        '
        'txtV2Title
        '
        Me.txtV2Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtV2Title.Location = New System.Drawing.Point(66, 19)
        Me.txtV2Title.Name = "txtV2Title"
        Me.txtV2Title.Size = New System.Drawing.Size(295, 20)
        Me.txtV2Title.TabIndex = 24
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(30, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 13)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Title:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 667)
        Me.Controls.Add(Me.grpV2)
        Me.Controls.Add(Me.grpV1Wma)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.chkAutoStart)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnRename)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.wmPlayer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Music File Sort Utility"
        CType(Me.wmPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grpV1Wma.ResumeLayout(False)
        Me.grpV1Wma.PerformLayout()
        Me.grpV2.ResumeLayout(False)
        Me.grpV2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents wmPlayer As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblTotalFiles As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblCurrentFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents itmChooseMP3Directory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents itmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnMove As System.Windows.Forms.Button
    Friend WithEvents grpV1Wma As System.Windows.Forms.GroupBox
    Friend WithEvents txtV1Track As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboV1Genre As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtV1Year As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtV1Comment As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtV1Album As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtV1Artist As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtV1Title As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpV2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtV2Track As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboV2Genre As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtV2Year As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtV2Comment As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtV2Album As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtV2Artist As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtV2Title As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtV2Encoder As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtV2Copyright As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtV2OrigArtist As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtV2LinkTo As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents itmFileNameFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCopyToID3v1 As System.Windows.Forms.Button
    Friend WithEvents btnSaveID3v1 As System.Windows.Forms.Button
    Friend WithEvents btnCopyToID3v2 As System.Windows.Forms.Button
    Friend WithEvents btnSaveID3v2 As System.Windows.Forms.Button
    Friend WithEvents btnV1Clear As System.Windows.Forms.Button
    Friend WithEvents btnV2Clear As System.Windows.Forms.Button
    Friend WithEvents itmAbout As System.Windows.Forms.ToolStripMenuItem

End Class
