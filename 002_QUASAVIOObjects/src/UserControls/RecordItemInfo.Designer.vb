Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecordItemInfo
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RecordItemInfo))
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel_RecordedInfo = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.BindingSource_RecordedItem = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Link_MoreInfo_CopyFromLast = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Txt_MoreInfo_Label = New QUASAVIO.Objects.UserControls.QUASAVIOTextbox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Txt_MoreInfo_Track = New QUASAVIO.Objects.UserControls.QUASAVIOTextbox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Cbo_MoreInfo_Genre = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Txt_MoreInfo_Mix = New QUASAVIO.Objects.UserControls.QUASAVIOTextbox
        Me.Txt_MoreInfo_Album = New QUASAVIO.Objects.UserControls.QUASAVIOTextbox
        Me.Lbl_MoreInfo_FileSize = New System.Windows.Forms.Label
        Me.Txt_MoreInfo_Title = New QUASAVIO.Objects.UserControls.QUASAVIOTextbox
        Me.Txt_MoreInfo_Artist = New QUASAVIO.Objects.UserControls.QUASAVIOTextbox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Lbl_MoreInfo_Length = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Panel_MoreInfo_Folder = New System.Windows.Forms.Panel
        Me.Txt_MoreInfo_Path = New QUASAVIO.Objects.UserControls.QUASAVIOTextbox
        Me.Pic_MoreInfo_OpenFolder = New QUASAVIO.Objects.UserControls.QUASAVIOPictureOver
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Txt_MoreInfo_Filename = New QUASAVIO.Objects.UserControls.QUASAVIOTextbox
        Me.Panel3.SuspendLayout()
        Me.Panel_RecordedInfo.SuspendLayout()
        CType(Me.BindingSource_RecordedItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_MoreInfo_Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_MoreInfo_Track, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbo_MoreInfo_Genre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_MoreInfo_Mix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_MoreInfo_Album, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_MoreInfo_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txt_MoreInfo_Artist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_MoreInfo_Folder.SuspendLayout()
        CType(Me.Txt_MoreInfo_Path, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_MoreInfo_OpenFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.Txt_MoreInfo_Filename, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel_RecordedInfo)
        Me.Panel3.Controls.Add(Me.Link_MoreInfo_CopyFromLast)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.Txt_MoreInfo_Label)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.Txt_MoreInfo_Track)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.Cbo_MoreInfo_Genre)
        Me.Panel3.Controls.Add(Me.Txt_MoreInfo_Mix)
        Me.Panel3.Controls.Add(Me.Txt_MoreInfo_Album)
        Me.Panel3.Controls.Add(Me.Lbl_MoreInfo_FileSize)
        Me.Panel3.Controls.Add(Me.Txt_MoreInfo_Title)
        Me.Panel3.Controls.Add(Me.Txt_MoreInfo_Artist)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.Lbl_MoreInfo_Length)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 48)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(542, 251)
        Me.Panel3.TabIndex = 3
        '
        'Panel_RecordedInfo
        '
        Me.Panel_RecordedInfo.Controls.Add(Me.Label5)
        Me.Panel_RecordedInfo.Controls.Add(Me.Label4)
        Me.Panel_RecordedInfo.Controls.Add(Me.Label3)
        Me.Panel_RecordedInfo.Controls.Add(Me.Label2)
        Me.Panel_RecordedInfo.Location = New System.Drawing.Point(8, 200)
        Me.Panel_RecordedInfo.Name = "Panel_RecordedInfo"
        Me.Panel_RecordedInfo.Size = New System.Drawing.Size(504, 28)
        Me.Panel_RecordedInfo.TabIndex = 38
        Me.Panel_RecordedInfo.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "RecordingLevelGain", True))
        Me.Label5.Location = New System.Drawing.Point(314, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "-"
        '
        'BindingSource_RecordedItem
        '
        Me.BindingSource_RecordedItem.DataSource = GetType(QUASAVIO.Objects.AudioInfo.RecordedItem)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(220, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Recording Level:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "ClipCount", True))
        Me.Label3.Location = New System.Drawing.Point(67, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Clip Count:"
        '
        'Link_MoreInfo_CopyFromLast
        '
        Me.Link_MoreInfo_CopyFromLast.AutoSize = True
        Me.Link_MoreInfo_CopyFromLast.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Link_MoreInfo_CopyFromLast.Location = New System.Drawing.Point(12, 228)
        Me.Link_MoreInfo_CopyFromLast.Name = "Link_MoreInfo_CopyFromLast"
        Me.Link_MoreInfo_CopyFromLast.Size = New System.Drawing.Size(77, 11)
        Me.Link_MoreInfo_CopyFromLast.TabIndex = 21
        Me.Link_MoreInfo_CopyFromLast.TabStop = True
        Me.Link_MoreInfo_CopyFromLast.Text = "Use previous info"
        Me.Link_MoreInfo_CopyFromLast.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Label:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Artist:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Title:"
        '
        'Txt_MoreInfo_Label
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Label.Appearance = Appearance1
        Me.Txt_MoreInfo_Label.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Label.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "Label", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Txt_MoreInfo_Label.Location = New System.Drawing.Point(76, 102)
        Me.Txt_MoreInfo_Label.Name = "Txt_MoreInfo_Label"
        Me.Txt_MoreInfo_Label.SelectAllOnFocus = True
        Me.Txt_MoreInfo_Label.Size = New System.Drawing.Size(437, 21)
        Me.Txt_MoreInfo_Label.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(11, 131)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 13)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Album:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 156)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 13)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Genre:"
        '
        'Txt_MoreInfo_Track
        '
        Appearance2.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Track.Appearance = Appearance2
        Me.Txt_MoreInfo_Track.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Track.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "TrackNumber", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Txt_MoreInfo_Track.Location = New System.Drawing.Point(76, 77)
        Me.Txt_MoreInfo_Track.Name = "Txt_MoreInfo_Track"
        Me.Txt_MoreInfo_Track.SelectAllOnFocus = True
        Me.Txt_MoreInfo_Track.Size = New System.Drawing.Size(42, 21)
        Me.Txt_MoreInfo_Track.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(11, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(26, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Mix:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(11, 81)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 13)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "Track:"
        '
        'Cbo_MoreInfo_Genre
        '
        Appearance3.BackColor = System.Drawing.Color.White
        Me.Cbo_MoreInfo_Genre.Appearance = Appearance3
        Me.Cbo_MoreInfo_Genre.BackColor = System.Drawing.Color.White
        Me.Cbo_MoreInfo_Genre.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "Genre", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Cbo_MoreInfo_Genre.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource_RecordedItem, "GenreID", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Cbo_MoreInfo_Genre.DisplayMember = "Display"
        Me.Cbo_MoreInfo_Genre.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Cbo_MoreInfo_Genre.LimitToList = True
        Me.Cbo_MoreInfo_Genre.Location = New System.Drawing.Point(76, 152)
        Me.Cbo_MoreInfo_Genre.Name = "Cbo_MoreInfo_Genre"
        Me.Cbo_MoreInfo_Genre.Size = New System.Drawing.Size(437, 21)
        Me.Cbo_MoreInfo_Genre.TabIndex = 6
        Me.Cbo_MoreInfo_Genre.ValueMember = "ID"
        '
        'Txt_MoreInfo_Mix
        '
        Appearance4.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Mix.Appearance = Appearance4
        Me.Txt_MoreInfo_Mix.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Mix.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "Mix", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Txt_MoreInfo_Mix.Location = New System.Drawing.Point(76, 52)
        Me.Txt_MoreInfo_Mix.Name = "Txt_MoreInfo_Mix"
        Me.Txt_MoreInfo_Mix.SelectAllOnFocus = True
        Me.Txt_MoreInfo_Mix.Size = New System.Drawing.Size(437, 21)
        Me.Txt_MoreInfo_Mix.TabIndex = 2
        '
        'Txt_MoreInfo_Album
        '
        Appearance5.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Album.Appearance = Appearance5
        Me.Txt_MoreInfo_Album.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Album.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "Album", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Txt_MoreInfo_Album.Location = New System.Drawing.Point(76, 127)
        Me.Txt_MoreInfo_Album.Name = "Txt_MoreInfo_Album"
        Me.Txt_MoreInfo_Album.SelectAllOnFocus = True
        Me.Txt_MoreInfo_Album.Size = New System.Drawing.Size(437, 21)
        Me.Txt_MoreInfo_Album.TabIndex = 5
        '
        'Lbl_MoreInfo_FileSize
        '
        Me.Lbl_MoreInfo_FileSize.AutoSize = True
        Me.Lbl_MoreInfo_FileSize.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "FileSize", True))
        Me.Lbl_MoreInfo_FileSize.Location = New System.Drawing.Point(280, 181)
        Me.Lbl_MoreInfo_FileSize.Name = "Lbl_MoreInfo_FileSize"
        Me.Lbl_MoreInfo_FileSize.Size = New System.Drawing.Size(30, 13)
        Me.Lbl_MoreInfo_FileSize.TabIndex = 10
        Me.Lbl_MoreInfo_FileSize.Text = "0 KB"
        '
        'Txt_MoreInfo_Title
        '
        Appearance6.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Title.Appearance = Appearance6
        Me.Txt_MoreInfo_Title.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Title.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "Title", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Txt_MoreInfo_Title.Location = New System.Drawing.Point(76, 27)
        Me.Txt_MoreInfo_Title.Name = "Txt_MoreInfo_Title"
        Me.Txt_MoreInfo_Title.SelectAllOnFocus = True
        Me.Txt_MoreInfo_Title.Size = New System.Drawing.Size(437, 21)
        Me.Txt_MoreInfo_Title.TabIndex = 1
        '
        'Txt_MoreInfo_Artist
        '
        Appearance7.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Artist.Appearance = Appearance7
        Me.Txt_MoreInfo_Artist.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Artist.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "Artist", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Txt_MoreInfo_Artist.Location = New System.Drawing.Point(76, 2)
        Me.Txt_MoreInfo_Artist.Name = "Txt_MoreInfo_Artist"
        Me.Txt_MoreInfo_Artist.SelectAllOnFocus = True
        Me.Txt_MoreInfo_Artist.Size = New System.Drawing.Size(437, 21)
        Me.Txt_MoreInfo_Artist.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 181)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Length:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "RecordedFormatted", True))
        Me.Label25.Location = New System.Drawing.Point(419, 181)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 13)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "ddd, dd/MMM/yyyy"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(367, 181)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 13)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "Created:"
        '
        'Lbl_MoreInfo_Length
        '
        Me.Lbl_MoreInfo_Length.AutoSize = True
        Me.Lbl_MoreInfo_Length.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "Length", True))
        Me.Lbl_MoreInfo_Length.Location = New System.Drawing.Point(73, 181)
        Me.Lbl_MoreInfo_Length.Name = "Lbl_MoreInfo_Length"
        Me.Lbl_MoreInfo_Length.Size = New System.Drawing.Size(49, 13)
        Me.Lbl_MoreInfo_Length.TabIndex = 5
        Me.Lbl_MoreInfo_Length.Text = "00:00:00"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(228, 181)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(44, 13)
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "Filesize:"
        '
        'Panel_MoreInfo_Folder
        '
        Me.Panel_MoreInfo_Folder.Controls.Add(Me.Txt_MoreInfo_Path)
        Me.Panel_MoreInfo_Folder.Controls.Add(Me.Pic_MoreInfo_OpenFolder)
        Me.Panel_MoreInfo_Folder.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_MoreInfo_Folder.Location = New System.Drawing.Point(0, 22)
        Me.Panel_MoreInfo_Folder.Name = "Panel_MoreInfo_Folder"
        Me.Panel_MoreInfo_Folder.Size = New System.Drawing.Size(542, 26)
        Me.Panel_MoreInfo_Folder.TabIndex = 2
        '
        'Txt_MoreInfo_Path
        '
        Appearance8.BackColor = System.Drawing.Color.White
        Appearance8.TextHAlignAsString = "Right"
        Me.Txt_MoreInfo_Path.Appearance = Appearance8
        Me.Txt_MoreInfo_Path.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Path.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.Txt_MoreInfo_Path.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "Folder", True))
        Me.Txt_MoreInfo_Path.Location = New System.Drawing.Point(76, 4)
        Me.Txt_MoreInfo_Path.Name = "Txt_MoreInfo_Path"
        Me.Txt_MoreInfo_Path.ReadOnly = True
        Me.Txt_MoreInfo_Path.SelectAllOnFocus = False
        Me.Txt_MoreInfo_Path.Size = New System.Drawing.Size(437, 17)
        Me.Txt_MoreInfo_Path.TabIndex = 9
        Me.Txt_MoreInfo_Path.UseAppStyling = False
        '
        'Pic_MoreInfo_OpenFolder
        '
        Me.Pic_MoreInfo_OpenFolder.FlashImgShowing = False
        Me.Pic_MoreInfo_OpenFolder.Image = CType(resources.GetObject("Pic_MoreInfo_OpenFolder.Image"), System.Drawing.Image)
        Me.Pic_MoreInfo_OpenFolder.ImageDisabled = Nothing
        Me.Pic_MoreInfo_OpenFolder.ImageFlash = Nothing
        Me.Pic_MoreInfo_OpenFolder.ImageMouseDown = Nothing
        Me.Pic_MoreInfo_OpenFolder.ImageOver = CType(resources.GetObject("Pic_MoreInfo_OpenFolder.ImageOver"), System.Drawing.Image)
        Me.Pic_MoreInfo_OpenFolder.Location = New System.Drawing.Point(519, 5)
        Me.Pic_MoreInfo_OpenFolder.Name = "Pic_MoreInfo_OpenFolder"
        Me.Pic_MoreInfo_OpenFolder.Size = New System.Drawing.Size(20, 16)
        Me.Pic_MoreInfo_OpenFolder.TabIndex = 30
        Me.Pic_MoreInfo_OpenFolder.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Txt_MoreInfo_Filename)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(542, 22)
        Me.Panel4.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Filename:"
        '
        'Txt_MoreInfo_Filename
        '
        Appearance9.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Filename.Appearance = Appearance9
        Me.Txt_MoreInfo_Filename.BackColor = System.Drawing.Color.White
        Me.Txt_MoreInfo_Filename.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.Txt_MoreInfo_Filename.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource_RecordedItem, "SaveAsFilename", True))
        Me.Txt_MoreInfo_Filename.Location = New System.Drawing.Point(76, 2)
        Me.Txt_MoreInfo_Filename.Name = "Txt_MoreInfo_Filename"
        Me.Txt_MoreInfo_Filename.ReadOnly = True
        Me.Txt_MoreInfo_Filename.SelectAllOnFocus = False
        Me.Txt_MoreInfo_Filename.Size = New System.Drawing.Size(437, 17)
        Me.Txt_MoreInfo_Filename.TabIndex = 28
        Me.Txt_MoreInfo_Filename.UseAppStyling = False
        '
        'RecordItemInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel_MoreInfo_Folder)
        Me.Controls.Add(Me.Panel4)
        Me.Name = "RecordItemInfo"
        Me.Size = New System.Drawing.Size(542, 299)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel_RecordedInfo.ResumeLayout(False)
        Me.Panel_RecordedInfo.PerformLayout()
        CType(Me.BindingSource_RecordedItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_MoreInfo_Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_MoreInfo_Track, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbo_MoreInfo_Genre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_MoreInfo_Mix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_MoreInfo_Album, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_MoreInfo_Title, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txt_MoreInfo_Artist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_MoreInfo_Folder.ResumeLayout(False)
        Me.Panel_MoreInfo_Folder.PerformLayout()
        CType(Me.Txt_MoreInfo_Path, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_MoreInfo_OpenFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.Txt_MoreInfo_Filename, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BindingSource_RecordedItem As System.Windows.Forms.BindingSource
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Txt_MoreInfo_Track As QUASAVIOTextbox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Cbo_MoreInfo_Genre As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Txt_MoreInfo_Mix As QUASAVIOTextbox
    Friend WithEvents Txt_MoreInfo_Album As QUASAVIOTextbox
    Friend WithEvents Lbl_MoreInfo_FileSize As System.Windows.Forms.Label
    Friend WithEvents Txt_MoreInfo_Title As QUASAVIOTextbox
    Friend WithEvents Txt_MoreInfo_Artist As QUASAVIOTextbox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Lbl_MoreInfo_Length As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel_MoreInfo_Folder As System.Windows.Forms.Panel
    Friend WithEvents Txt_MoreInfo_Path As QUASAVIOTextbox
    Friend WithEvents Pic_MoreInfo_OpenFolder As QUASAVIOPictureOver
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Txt_MoreInfo_Filename As QUASAVIOTextbox
    Friend WithEvents Link_MoreInfo_CopyFromLast As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_MoreInfo_Label As QUASAVIOTextbox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel_RecordedInfo As System.Windows.Forms.Panel

End Class
End Namespace
