<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAudioEdit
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkFocusRename = New System.Windows.Forms.CheckBox
        Me.cmdSortAndFilterAgain = New System.Windows.Forms.Button
        Me.cmdListToClipboard = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lvwKey = New System.Windows.Forms.ListView
        Me.cboSort_1 = New System.Windows.Forms.ComboBox
        Me.lblSort = New System.Windows.Forms.Label
        Me.cboFilterStatus = New System.Windows.Forms.ComboBox
        Me.lblFilterStatus = New System.Windows.Forms.Label
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdPlay = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.chkBookmark = New System.Windows.Forms.CheckBox
        Me.chkChecked = New System.Windows.Forms.CheckBox
        Me.cboFilterBookmark = New System.Windows.Forms.ComboBox
        Me.lblSortFilter = New System.Windows.Forms.Label
        Me.lblSettings = New System.Windows.Forms.Label
        Me.chkAutoPlay = New System.Windows.Forms.CheckBox
        Me.chkAutoCheck = New System.Windows.Forms.CheckBox
        Me.pnlList = New System.Windows.Forms.Panel
        Me.cboSort_3 = New System.Windows.Forms.ComboBox
        Me.cboSort_2 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblSort_1 = New System.Windows.Forms.Label
        Me.pnlEntry = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblCurDate = New System.Windows.Forms.Label
        Me.lblCurMediaColl = New System.Windows.Forms.Label
        Me.lblCurDateCapt = New System.Windows.Forms.Label
        Me.lblCurMediaCollCapt = New System.Windows.Forms.Label
        Me.pnlSettings = New System.Windows.Forms.Panel
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.lblSearch = New System.Windows.Forms.Label
        Me.lstMediaColls = New System.Windows.Forms.CheckedListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdMediaCollNone = New System.Windows.Forms.Button
        Me.cmdMediaCollAll = New System.Windows.Forms.Button
        Me.pnlStats = New System.Windows.Forms.Panel
        Me.lblStatItemsChangedCapt = New System.Windows.Forms.Label
        Me.lblStatItemsChanged = New System.Windows.Forms.Label
        Me.lblStatNoBookmarkCapt = New System.Windows.Forms.Label
        Me.lblStatBookmarkCapt = New System.Windows.Forms.Label
        Me.lblStatDeletedCapt = New System.Windows.Forms.Label
        Me.lblStatCheckedCapt = New System.Windows.Forms.Label
        Me.lblStatNewCapt = New System.Windows.Forms.Label
        Me.lblStatAllCapt = New System.Windows.Forms.Label
        Me.lblStatNoBookmark = New System.Windows.Forms.Label
        Me.lblStatBookmark = New System.Windows.Forms.Label
        Me.lblStatDeleted = New System.Windows.Forms.Label
        Me.lblStatChecked = New System.Windows.Forms.Label
        Me.lblStatNew = New System.Windows.Forms.Label
        Me.lblStatAll = New System.Windows.Forms.Label
        Me.lblStat = New System.Windows.Forms.Label
        Me.picDisplay = New System.Windows.Forms.PictureBox
        Me.pnlList.SuspendLayout()
        Me.pnlEntry.SuspendLayout()
        Me.pnlSettings.SuspendLayout()
        Me.pnlStats.SuspendLayout()
        CType(Me.picDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkFocusRename
        '
        Me.chkFocusRename.AutoSize = True
        Me.chkFocusRename.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.chkFocusRename.Location = New System.Drawing.Point(8, 72)
        Me.chkFocusRename.Name = "chkFocusRename"
        Me.chkFocusRename.Size = New System.Drawing.Size(172, 18)
        Me.chkFocusRename.TabIndex = 3
        Me.chkFocusRename.Text = "Einträge umbenennen§06132§"
        Me.ToolTip1.SetToolTip(Me.chkFocusRename, "Aktivieren Sie diese Option, wenn der Tastaturfokus automatisch auf den Namen des" & _
                " aktuellen Eintrags gesetzt werden soll§06133§")
        Me.chkFocusRename.UseVisualStyleBackColor = True
        '
        'cmdSortAndFilterAgain
        '
        Me.cmdSortAndFilterAgain.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdSortAndFilterAgain.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.cmdSortAndFilterAgain.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdSortAndFilterAgain.Location = New System.Drawing.Point(128, 168)
        Me.cmdSortAndFilterAgain.Name = "cmdSortAndFilterAgain"
        Me.cmdSortAndFilterAgain.Size = New System.Drawing.Size(80, 25)
        Me.cmdSortAndFilterAgain.TabIndex = 10
        Me.cmdSortAndFilterAgain.Text = "Aktualisieren§06134§"
        Me.ToolTip1.SetToolTip(Me.cmdSortAndFilterAgain, "Sortierung und Filter aktualisieren§06135§")
        Me.cmdSortAndFilterAgain.UseVisualStyleBackColor = False
        '
        'cmdListToClipboard
        '
        Me.cmdListToClipboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdListToClipboard.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdListToClipboard.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.cmdListToClipboard.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdListToClipboard.Location = New System.Drawing.Point(8, 528)
        Me.cmdListToClipboard.Name = "cmdListToClipboard"
        Me.cmdListToClipboard.Size = New System.Drawing.Size(136, 25)
        Me.cmdListToClipboard.TabIndex = 5
        Me.cmdListToClipboard.Text = "Liste -> Clipboard§06136§"
        Me.ToolTip1.SetToolTip(Me.cmdListToClipboard, "Kopiert die Liste der Media-Dateien (mit aktuellem Filter und aktueller Sortierung" & _
                ") in die Zwischenablage, so dass sie z.B. in Excel eingefügt werden kann§06137§")
        Me.cmdListToClipboard.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdCancel.Location = New System.Drawing.Point(678, 524)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(96, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "&Abbrechen§06138§"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdOK.Location = New System.Drawing.Point(574, 524)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(96, 25)
        Me.cmdOK.TabIndex = 11
        Me.cmdOK.Text = "&OK§06139§"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lvwKey
        '
        Me.lvwKey.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwKey.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lvwKey.FullRowSelect = True
        Me.lvwKey.GridLines = True
        Me.lvwKey.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwKey.HideSelection = False
        Me.lvwKey.Location = New System.Drawing.Point(152, 40)
        Me.lvwKey.MultiSelect = False
        Me.lvwKey.Name = "lvwKey"
        Me.lvwKey.ShowGroups = False
        Me.lvwKey.Size = New System.Drawing.Size(408, 512)
        Me.lvwKey.TabIndex = 7
        Me.lvwKey.UseCompatibleStateImageBehavior = False
        Me.lvwKey.View = System.Windows.Forms.View.Details
        Me.lvwKey.VirtualMode = True
        '
        'cboSort_1
        '
        Me.cboSort_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSort_1.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.cboSort_1.FormattingEnabled = True
        Me.cboSort_1.Location = New System.Drawing.Point(8, 120)
        Me.cboSort_1.Name = "cboSort_1"
        Me.cboSort_1.Size = New System.Drawing.Size(112, 22)
        Me.cboSort_1.TabIndex = 5
        '
        'lblSort
        '
        Me.lblSort.AutoSize = True
        Me.lblSort.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSort.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblSort.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSort.Location = New System.Drawing.Point(8, 104)
        Me.lblSort.Name = "lblSort"
        Me.lblSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSort.Size = New System.Drawing.Size(102, 14)
        Me.lblSort.TabIndex = 4
        Me.lblSort.Text = "Sortierung:§06140§"
        '
        'cboFilterStatus
        '
        Me.cboFilterStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilterStatus.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.cboFilterStatus.FormattingEnabled = True
        Me.cboFilterStatus.Location = New System.Drawing.Point(8, 48)
        Me.cboFilterStatus.Name = "cboFilterStatus"
        Me.cboFilterStatus.Size = New System.Drawing.Size(200, 22)
        Me.cboFilterStatus.TabIndex = 2
        '
        'lblFilterStatus
        '
        Me.lblFilterStatus.AutoSize = True
        Me.lblFilterStatus.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblFilterStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFilterStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilterStatus.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblFilterStatus.Location = New System.Drawing.Point(8, 32)
        Me.lblFilterStatus.Name = "lblFilterStatus"
        Me.lblFilterStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFilterStatus.Size = New System.Drawing.Size(75, 14)
        Me.lblFilterStatus.TabIndex = 1
        Me.lblFilterStatus.Text = "Filter:§06141§"
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdDelete.Location = New System.Drawing.Point(100, 28)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(108, 25)
        Me.cmdDelete.TabIndex = 2
        Me.cmdDelete.Text = "L&öschen§06142§"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdPlay
        '
        Me.cmdPlay.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdPlay.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.cmdPlay.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdPlay.Location = New System.Drawing.Point(8, 28)
        Me.cmdPlay.Name = "cmdPlay"
        Me.cmdPlay.Size = New System.Drawing.Size(92, 25)
        Me.cmdPlay.TabIndex = 1
        Me.cmdPlay.Text = "Ab&spielen§06143§"
        Me.cmdPlay.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(141, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Aktueller Eintrag§06144§"
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(72, 60)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(136, 20)
        Me.txtKey.TabIndex = 4
        '
        'chkBookmark
        '
        Me.chkBookmark.AutoSize = True
        Me.chkBookmark.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.chkBookmark.Location = New System.Drawing.Point(8, 156)
        Me.chkBookmark.Name = "chkBookmark"
        Me.chkBookmark.Size = New System.Drawing.Size(130, 18)
        Me.chkBookmark.TabIndex = 10
        Me.chkBookmark.Text = "&Lesezeichen§06145§"
        Me.chkBookmark.UseVisualStyleBackColor = True
        '
        'chkChecked
        '
        Me.chkChecked.AutoSize = True
        Me.chkChecked.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.chkChecked.Location = New System.Drawing.Point(8, 136)
        Me.chkChecked.Name = "chkChecked"
        Me.chkChecked.Size = New System.Drawing.Size(174, 18)
        Me.chkChecked.TabIndex = 9
        Me.chkChecked.Text = "Eintrag wurde &geprüft§06146§"
        Me.chkChecked.UseVisualStyleBackColor = True
        '
        'cboFilterBookmark
        '
        Me.cboFilterBookmark.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilterBookmark.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.cboFilterBookmark.FormattingEnabled = True
        Me.cboFilterBookmark.Location = New System.Drawing.Point(8, 72)
        Me.cboFilterBookmark.Name = "cboFilterBookmark"
        Me.cboFilterBookmark.Size = New System.Drawing.Size(200, 22)
        Me.cboFilterBookmark.TabIndex = 3
        '
        'lblSortFilter
        '
        Me.lblSortFilter.AutoSize = True
        Me.lblSortFilter.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSortFilter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSortFilter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSortFilter.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSortFilter.Location = New System.Drawing.Point(8, 8)
        Me.lblSortFilter.Name = "lblSortFilter"
        Me.lblSortFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSortFilter.Size = New System.Drawing.Size(213, 14)
        Me.lblSortFilter.TabIndex = 0
        Me.lblSortFilter.Text = "Einstellungen zur Media-Liste§06147§"
        '
        'lblSettings
        '
        Me.lblSettings.AutoSize = True
        Me.lblSettings.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSettings.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSettings.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSettings.Location = New System.Drawing.Point(8, 8)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSettings.Size = New System.Drawing.Size(214, 14)
        Me.lblSettings.TabIndex = 0
        Me.lblSettings.Text = "Einstellungen zum Bearbeiten§06148§"
        '
        'chkAutoPlay
        '
        Me.chkAutoPlay.AutoSize = True
        Me.chkAutoPlay.Checked = True
        Me.chkAutoPlay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoPlay.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.chkAutoPlay.Location = New System.Drawing.Point(8, 32)
        Me.chkAutoPlay.Name = "chkAutoPlay"
        Me.chkAutoPlay.Size = New System.Drawing.Size(211, 18)
        Me.chkAutoPlay.TabIndex = 1
        Me.chkAutoPlay.Text = "Eintrag automatisch abspielen§06149§"
        Me.chkAutoPlay.UseVisualStyleBackColor = True
        '
        'chkAutoCheck
        '
        Me.chkAutoCheck.AutoSize = True
        Me.chkAutoCheck.Checked = True
        Me.chkAutoCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoCheck.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.chkAutoCheck.Location = New System.Drawing.Point(8, 52)
        Me.chkAutoCheck.Name = "chkAutoCheck"
        Me.chkAutoCheck.Size = New System.Drawing.Size(239, 18)
        Me.chkAutoCheck.TabIndex = 2
        Me.chkAutoCheck.Text = "Automatisch als ""geprüft"" einstufen§06150§"
        Me.chkAutoCheck.UseVisualStyleBackColor = True
        '
        'pnlList
        '
        Me.pnlList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlList.Controls.Add(Me.cmdSortAndFilterAgain)
        Me.pnlList.Controls.Add(Me.cboSort_3)
        Me.pnlList.Controls.Add(Me.cboSort_2)
        Me.pnlList.Controls.Add(Me.lblSortFilter)
        Me.pnlList.Controls.Add(Me.lblSort)
        Me.pnlList.Controls.Add(Me.lblFilterStatus)
        Me.pnlList.Controls.Add(Me.cboFilterStatus)
        Me.pnlList.Controls.Add(Me.cboFilterBookmark)
        Me.pnlList.Controls.Add(Me.Label4)
        Me.pnlList.Controls.Add(Me.lblSort_1)
        Me.pnlList.Controls.Add(Me.cboSort_1)
        Me.pnlList.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.pnlList.Location = New System.Drawing.Point(568, 8)
        Me.pnlList.Name = "pnlList"
        Me.pnlList.Size = New System.Drawing.Size(216, 200)
        Me.pnlList.TabIndex = 8
        '
        'cboSort_3
        '
        Me.cboSort_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSort_3.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.cboSort_3.FormattingEnabled = True
        Me.cboSort_3.Location = New System.Drawing.Point(8, 168)
        Me.cboSort_3.Name = "cboSort_3"
        Me.cboSort_3.Size = New System.Drawing.Size(112, 22)
        Me.cboSort_3.TabIndex = 9
        '
        'cboSort_2
        '
        Me.cboSort_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSort_2.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.cboSort_2.FormattingEnabled = True
        Me.cboSort_2.Location = New System.Drawing.Point(8, 144)
        Me.cboSort_2.Name = "cboSort_2"
        Me.cboSort_2.Size = New System.Drawing.Size(112, 22)
        Me.cboSort_2.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label4.Location = New System.Drawing.Point(122, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(106, 14)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = ", dann nach§06151§"
        '
        'lblSort_1
        '
        Me.lblSort_1.AutoSize = True
        Me.lblSort_1.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSort_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSort_1.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblSort_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSort_1.Location = New System.Drawing.Point(122, 122)
        Me.lblSort_1.Name = "lblSort_1"
        Me.lblSort_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSort_1.Size = New System.Drawing.Size(106, 14)
        Me.lblSort_1.TabIndex = 6
        Me.lblSort_1.Text = ", dann nach§06152§"
        '
        'pnlEntry
        '
        Me.pnlEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEntry.Controls.Add(Me.txtKey)
        Me.pnlEntry.Controls.Add(Me.Label5)
        Me.pnlEntry.Controls.Add(Me.lblCurDate)
        Me.pnlEntry.Controls.Add(Me.lblCurMediaColl)
        Me.pnlEntry.Controls.Add(Me.lblCurDateCapt)
        Me.pnlEntry.Controls.Add(Me.lblCurMediaCollCapt)
        Me.pnlEntry.Controls.Add(Me.Label1)
        Me.pnlEntry.Controls.Add(Me.cmdDelete)
        Me.pnlEntry.Controls.Add(Me.cmdPlay)
        Me.pnlEntry.Controls.Add(Me.chkBookmark)
        Me.pnlEntry.Controls.Add(Me.chkChecked)
        Me.pnlEntry.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.pnlEntry.Location = New System.Drawing.Point(568, 208)
        Me.pnlEntry.Name = "pnlEntry"
        Me.pnlEntry.Size = New System.Drawing.Size(216, 176)
        Me.pnlEntry.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label5.Location = New System.Drawing.Point(8, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(79, 14)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "&Name:§06153§"
        '
        'lblCurDate
        '
        Me.lblCurDate.AutoSize = True
        Me.lblCurDate.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblCurDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurDate.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblCurDate.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblCurDate.Location = New System.Drawing.Point(72, 112)
        Me.lblCurDate.Name = "lblCurDate"
        Me.lblCurDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurDate.Size = New System.Drawing.Size(19, 14)
        Me.lblCurDate.TabIndex = 8
        Me.lblCurDate.Text = "    "
        '
        'lblCurMediaColl
        '
        Me.lblCurMediaColl.AutoSize = True
        Me.lblCurMediaColl.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblCurMediaColl.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurMediaColl.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblCurMediaColl.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblCurMediaColl.Location = New System.Drawing.Point(72, 88)
        Me.lblCurMediaColl.Name = "lblCurMediaColl"
        Me.lblCurMediaColl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurMediaColl.Size = New System.Drawing.Size(19, 14)
        Me.lblCurMediaColl.TabIndex = 6
        Me.lblCurMediaColl.Text = "    "
        '
        'lblCurDateCapt
        '
        Me.lblCurDateCapt.AutoSize = True
        Me.lblCurDateCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblCurDateCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurDateCapt.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblCurDateCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblCurDateCapt.Location = New System.Drawing.Point(8, 112)
        Me.lblCurDateCapt.Name = "lblCurDateCapt"
        Me.lblCurDateCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurDateCapt.Size = New System.Drawing.Size(82, 14)
        Me.lblCurDateCapt.TabIndex = 7
        Me.lblCurDateCapt.Text = "Datum:§06154§"
        '
        'lblCurMediaCollCapt
        '
        Me.lblCurMediaCollCapt.AutoSize = True
        Me.lblCurMediaCollCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblCurMediaCollCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurMediaCollCapt.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblCurMediaCollCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblCurMediaCollCapt.Location = New System.Drawing.Point(8, 88)
        Me.lblCurMediaCollCapt.Name = "lblCurMediaCollCapt"
        Me.lblCurMediaCollCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurMediaCollCapt.Size = New System.Drawing.Size(101, 14)
        Me.lblCurMediaCollCapt.TabIndex = 5
        Me.lblCurMediaCollCapt.Text = "Sammlung:§06155§"
        '
        'pnlSettings
        '
        Me.pnlSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSettings.Controls.Add(Me.txtSearch)
        Me.pnlSettings.Controls.Add(Me.lblSearch)
        Me.pnlSettings.Controls.Add(Me.chkFocusRename)
        Me.pnlSettings.Controls.Add(Me.lblSettings)
        Me.pnlSettings.Controls.Add(Me.chkAutoPlay)
        Me.pnlSettings.Controls.Add(Me.chkAutoCheck)
        Me.pnlSettings.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.pnlSettings.Location = New System.Drawing.Point(568, 392)
        Me.pnlSettings.Name = "pnlSettings"
        Me.pnlSettings.Size = New System.Drawing.Size(216, 128)
        Me.pnlSettings.TabIndex = 10
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(112, 100)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(96, 20)
        Me.txtSearch.TabIndex = 5
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearch.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblSearch.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSearch.Location = New System.Drawing.Point(8, 104)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearch.Size = New System.Drawing.Size(124, 14)
        Me.lblSearch.TabIndex = 4
        Me.lblSearch.Text = "Eintrag &suchen:§06156§"
        '
        'lstMediaColls
        '
        Me.lstMediaColls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstMediaColls.CheckOnClick = True
        Me.lstMediaColls.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lstMediaColls.FormattingEnabled = True
        Me.lstMediaColls.Location = New System.Drawing.Point(16, 40)
        Me.lstMediaColls.Name = "lstMediaColls"
        Me.lstMediaColls.Size = New System.Drawing.Size(120, 274)
        Me.lstMediaColls.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(162, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Media-Sammlungen:§06157§"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label3.Location = New System.Drawing.Point(152, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(324, 14)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Media-Dateien in den ausgewählten Sammlungen:§06158§"
        '
        'cmdMediaCollNone
        '
        Me.cmdMediaCollNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMediaCollNone.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdMediaCollNone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMediaCollNone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMediaCollNone.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdMediaCollNone.Location = New System.Drawing.Point(76, 312)
        Me.cmdMediaCollNone.Name = "cmdMediaCollNone"
        Me.cmdMediaCollNone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMediaCollNone.Size = New System.Drawing.Size(60, 24)
        Me.cmdMediaCollNone.TabIndex = 3
        Me.cmdMediaCollNone.Text = "Keine§06159§"
        Me.cmdMediaCollNone.UseVisualStyleBackColor = False
        '
        'cmdMediaCollAll
        '
        Me.cmdMediaCollAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMediaCollAll.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdMediaCollAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMediaCollAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMediaCollAll.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdMediaCollAll.Location = New System.Drawing.Point(16, 312)
        Me.cmdMediaCollAll.Name = "cmdMediaCollAll"
        Me.cmdMediaCollAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMediaCollAll.Size = New System.Drawing.Size(60, 24)
        Me.cmdMediaCollAll.TabIndex = 2
        Me.cmdMediaCollAll.Text = "Alle§06160§"
        Me.cmdMediaCollAll.UseVisualStyleBackColor = False
        '
        'pnlStats
        '
        Me.pnlStats.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlStats.Controls.Add(Me.lblStatItemsChangedCapt)
        Me.pnlStats.Controls.Add(Me.lblStatItemsChanged)
        Me.pnlStats.Controls.Add(Me.lblStatNoBookmarkCapt)
        Me.pnlStats.Controls.Add(Me.lblStatBookmarkCapt)
        Me.pnlStats.Controls.Add(Me.lblStatDeletedCapt)
        Me.pnlStats.Controls.Add(Me.lblStatCheckedCapt)
        Me.pnlStats.Controls.Add(Me.lblStatNewCapt)
        Me.pnlStats.Controls.Add(Me.lblStatAllCapt)
        Me.pnlStats.Controls.Add(Me.lblStatNoBookmark)
        Me.pnlStats.Controls.Add(Me.lblStatBookmark)
        Me.pnlStats.Controls.Add(Me.lblStatDeleted)
        Me.pnlStats.Controls.Add(Me.lblStatChecked)
        Me.pnlStats.Controls.Add(Me.lblStatNew)
        Me.pnlStats.Controls.Add(Me.lblStatAll)
        Me.pnlStats.Controls.Add(Me.lblStat)
        Me.pnlStats.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.pnlStats.Location = New System.Drawing.Point(8, 352)
        Me.pnlStats.Name = "pnlStats"
        Me.pnlStats.Size = New System.Drawing.Size(136, 168)
        Me.pnlStats.TabIndex = 4
        '
        'lblStatItemsChangedCapt
        '
        Me.lblStatItemsChangedCapt.AutoSize = True
        Me.lblStatItemsChangedCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatItemsChangedCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatItemsChangedCapt.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatItemsChangedCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatItemsChangedCapt.Location = New System.Drawing.Point(8, 152)
        Me.lblStatItemsChangedCapt.Name = "lblStatItemsChangedCapt"
        Me.lblStatItemsChangedCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatItemsChangedCapt.Size = New System.Drawing.Size(101, 14)
        Me.lblStatItemsChangedCapt.TabIndex = 13
        Me.lblStatItemsChangedCapt.Text = "Verändert:§06161§"
        '
        'lblStatItemsChanged
        '
        Me.lblStatItemsChanged.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatItemsChanged.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatItemsChanged.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatItemsChanged.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatItemsChanged.Location = New System.Drawing.Point(88, 152)
        Me.lblStatItemsChanged.Name = "lblStatItemsChanged"
        Me.lblStatItemsChanged.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatItemsChanged.Size = New System.Drawing.Size(40, 14)
        Me.lblStatItemsChanged.TabIndex = 14
        Me.lblStatItemsChanged.Text = "0"
        Me.lblStatItemsChanged.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStatNoBookmarkCapt
        '
        Me.lblStatNoBookmarkCapt.AutoSize = True
        Me.lblStatNoBookmarkCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatNoBookmarkCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatNoBookmarkCapt.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatNoBookmarkCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatNoBookmarkCapt.Location = New System.Drawing.Point(8, 128)
        Me.lblStatNoBookmarkCapt.Name = "lblStatNoBookmarkCapt"
        Me.lblStatNoBookmarkCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatNoBookmarkCapt.Size = New System.Drawing.Size(109, 14)
        Me.lblStatNoBookmarkCapt.TabIndex = 11
        Me.lblStatNoBookmarkCapt.Text = "Kein Lesez.:§06162§"
        '
        'lblStatBookmarkCapt
        '
        Me.lblStatBookmarkCapt.AutoSize = True
        Me.lblStatBookmarkCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatBookmarkCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatBookmarkCapt.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatBookmarkCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatBookmarkCapt.Location = New System.Drawing.Point(8, 112)
        Me.lblStatBookmarkCapt.Name = "lblStatBookmarkCapt"
        Me.lblStatBookmarkCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatBookmarkCapt.Size = New System.Drawing.Size(114, 14)
        Me.lblStatBookmarkCapt.TabIndex = 9
        Me.lblStatBookmarkCapt.Text = "Lesezeichen:§06163§"
        '
        'lblStatDeletedCapt
        '
        Me.lblStatDeletedCapt.AutoSize = True
        Me.lblStatDeletedCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatDeletedCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatDeletedCapt.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatDeletedCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatDeletedCapt.Location = New System.Drawing.Point(8, 88)
        Me.lblStatDeletedCapt.Name = "lblStatDeletedCapt"
        Me.lblStatDeletedCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatDeletedCapt.Size = New System.Drawing.Size(95, 14)
        Me.lblStatDeletedCapt.TabIndex = 7
        Me.lblStatDeletedCapt.Text = "Gelöscht:§06164§"
        '
        'lblStatCheckedCapt
        '
        Me.lblStatCheckedCapt.AutoSize = True
        Me.lblStatCheckedCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatCheckedCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatCheckedCapt.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatCheckedCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatCheckedCapt.Location = New System.Drawing.Point(8, 72)
        Me.lblStatCheckedCapt.Name = "lblStatCheckedCapt"
        Me.lblStatCheckedCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatCheckedCapt.Size = New System.Drawing.Size(89, 14)
        Me.lblStatCheckedCapt.TabIndex = 5
        Me.lblStatCheckedCapt.Text = "Geprüft:§06165§"
        '
        'lblStatNewCapt
        '
        Me.lblStatNewCapt.AutoSize = True
        Me.lblStatNewCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatNewCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatNewCapt.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatNewCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatNewCapt.Location = New System.Drawing.Point(8, 56)
        Me.lblStatNewCapt.Name = "lblStatNewCapt"
        Me.lblStatNewCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatNewCapt.Size = New System.Drawing.Size(71, 14)
        Me.lblStatNewCapt.TabIndex = 3
        Me.lblStatNewCapt.Text = "Neu:§06166§"
        '
        'lblStatAllCapt
        '
        Me.lblStatAllCapt.AutoSize = True
        Me.lblStatAllCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatAllCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatAllCapt.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatAllCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatAllCapt.Location = New System.Drawing.Point(8, 32)
        Me.lblStatAllCapt.Name = "lblStatAllCapt"
        Me.lblStatAllCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatAllCapt.Size = New System.Drawing.Size(89, 14)
        Me.lblStatAllCapt.TabIndex = 1
        Me.lblStatAllCapt.Text = "Gesamt:§06167§"
        '
        'lblStatNoBookmark
        '
        Me.lblStatNoBookmark.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatNoBookmark.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatNoBookmark.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatNoBookmark.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatNoBookmark.Location = New System.Drawing.Point(88, 128)
        Me.lblStatNoBookmark.Name = "lblStatNoBookmark"
        Me.lblStatNoBookmark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatNoBookmark.Size = New System.Drawing.Size(40, 14)
        Me.lblStatNoBookmark.TabIndex = 12
        Me.lblStatNoBookmark.Text = "0"
        Me.lblStatNoBookmark.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStatBookmark
        '
        Me.lblStatBookmark.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatBookmark.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatBookmark.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatBookmark.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatBookmark.Location = New System.Drawing.Point(88, 112)
        Me.lblStatBookmark.Name = "lblStatBookmark"
        Me.lblStatBookmark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatBookmark.Size = New System.Drawing.Size(40, 14)
        Me.lblStatBookmark.TabIndex = 10
        Me.lblStatBookmark.Text = "0"
        Me.lblStatBookmark.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStatDeleted
        '
        Me.lblStatDeleted.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatDeleted.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatDeleted.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatDeleted.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatDeleted.Location = New System.Drawing.Point(88, 88)
        Me.lblStatDeleted.Name = "lblStatDeleted"
        Me.lblStatDeleted.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatDeleted.Size = New System.Drawing.Size(40, 14)
        Me.lblStatDeleted.TabIndex = 8
        Me.lblStatDeleted.Text = "0"
        Me.lblStatDeleted.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStatChecked
        '
        Me.lblStatChecked.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatChecked.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatChecked.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatChecked.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatChecked.Location = New System.Drawing.Point(88, 72)
        Me.lblStatChecked.Name = "lblStatChecked"
        Me.lblStatChecked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatChecked.Size = New System.Drawing.Size(40, 14)
        Me.lblStatChecked.TabIndex = 6
        Me.lblStatChecked.Text = "0"
        Me.lblStatChecked.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStatNew
        '
        Me.lblStatNew.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatNew.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatNew.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatNew.Location = New System.Drawing.Point(88, 56)
        Me.lblStatNew.Name = "lblStatNew"
        Me.lblStatNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatNew.Size = New System.Drawing.Size(40, 14)
        Me.lblStatNew.TabIndex = 4
        Me.lblStatNew.Text = "0"
        Me.lblStatNew.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStatAll
        '
        Me.lblStatAll.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatAll.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblStatAll.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatAll.Location = New System.Drawing.Point(88, 32)
        Me.lblStatAll.Name = "lblStatAll"
        Me.lblStatAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatAll.Size = New System.Drawing.Size(40, 14)
        Me.lblStatAll.TabIndex = 2
        Me.lblStatAll.Text = "0"
        Me.lblStatAll.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStat
        '
        Me.lblStat.AutoSize = True
        Me.lblStat.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblStat.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStat.Location = New System.Drawing.Point(8, 8)
        Me.lblStat.Name = "lblStat"
        Me.lblStat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStat.Size = New System.Drawing.Size(94, 14)
        Me.lblStat.TabIndex = 0
        Me.lblStat.Text = "Statistik§06168§"
        '
        'picDisplay
        '
        Me.picDisplay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDisplay.Location = New System.Drawing.Point(152, 296)
        Me.picDisplay.Name = "picDisplay"
        Me.picDisplay.Size = New System.Drawing.Size(408, 258)
        Me.picDisplay.TabIndex = 12
        Me.picDisplay.TabStop = False
        Me.picDisplay.Visible = False
        '
        'frmAudioEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Highlight
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.cmdListToClipboard)
        Me.Controls.Add(Me.picDisplay)
        Me.Controls.Add(Me.pnlStats)
        Me.Controls.Add(Me.cmdMediaCollNone)
        Me.Controls.Add(Me.cmdMediaCollAll)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstMediaColls)
        Me.Controls.Add(Me.pnlSettings)
        Me.Controls.Add(Me.pnlEntry)
        Me.Controls.Add(Me.pnlList)
        Me.Controls.Add(Me.lvwKey)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximumSize = New System.Drawing.Size(800, 1200)
        Me.MinimizeBox = False
        Me.Name = "frmAudioEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vertonungen überprüfen, umbenennen oder löschen§06169§"
        Me.pnlList.ResumeLayout(False)
        Me.pnlList.PerformLayout()
        Me.pnlEntry.ResumeLayout(False)
        Me.pnlEntry.PerformLayout()
        Me.pnlSettings.ResumeLayout(False)
        Me.pnlSettings.PerformLayout()
        Me.pnlStats.ResumeLayout(False)
        Me.pnlStats.PerformLayout()
        CType(Me.picDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lvwKey As System.Windows.Forms.ListView
    Friend WithEvents cboSort_1 As System.Windows.Forms.ComboBox
    Public WithEvents lblSort As System.Windows.Forms.Label
    Friend WithEvents cboFilterStatus As System.Windows.Forms.ComboBox
    Public WithEvents lblFilterStatus As System.Windows.Forms.Label
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdPlay As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents chkBookmark As System.Windows.Forms.CheckBox
    Friend WithEvents chkChecked As System.Windows.Forms.CheckBox
    Friend WithEvents cboFilterBookmark As System.Windows.Forms.ComboBox
    Public WithEvents lblSortFilter As System.Windows.Forms.Label
    Public WithEvents lblSettings As System.Windows.Forms.Label
    Friend WithEvents chkAutoPlay As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents pnlList As System.Windows.Forms.Panel
    Friend WithEvents pnlEntry As System.Windows.Forms.Panel
    Friend WithEvents pnlSettings As System.Windows.Forms.Panel
    Friend WithEvents lstMediaColls As System.Windows.Forms.CheckedListBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cmdMediaCollNone As System.Windows.Forms.Button
    Public WithEvents cmdMediaCollAll As System.Windows.Forms.Button
    Friend WithEvents cboSort_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSort_2 As System.Windows.Forms.ComboBox
    Public WithEvents lblSort_1 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlStats As System.Windows.Forms.Panel
    Public WithEvents lblStatNoBookmarkCapt As System.Windows.Forms.Label
    Public WithEvents lblStatBookmarkCapt As System.Windows.Forms.Label
    Public WithEvents lblStatDeletedCapt As System.Windows.Forms.Label
    Public WithEvents lblStatCheckedCapt As System.Windows.Forms.Label
    Public WithEvents lblStatNewCapt As System.Windows.Forms.Label
    Public WithEvents lblStatAllCapt As System.Windows.Forms.Label
    Public WithEvents lblStatNoBookmark As System.Windows.Forms.Label
    Public WithEvents lblStatBookmark As System.Windows.Forms.Label
    Public WithEvents lblStatDeleted As System.Windows.Forms.Label
    Public WithEvents lblStatChecked As System.Windows.Forms.Label
    Public WithEvents lblStatNew As System.Windows.Forms.Label
    Public WithEvents lblStatAll As System.Windows.Forms.Label
    Public WithEvents lblStat As System.Windows.Forms.Label
    Public WithEvents lblStatItemsChangedCapt As System.Windows.Forms.Label
    Public WithEvents lblStatItemsChanged As System.Windows.Forms.Label
    Friend WithEvents cmdSortAndFilterAgain As System.Windows.Forms.Button
    Public WithEvents lblCurDate As System.Windows.Forms.Label
    Public WithEvents lblCurMediaColl As System.Windows.Forms.Label
    Public WithEvents lblCurDateCapt As System.Windows.Forms.Label
    Public WithEvents lblCurMediaCollCapt As System.Windows.Forms.Label
    Friend WithEvents picDisplay As System.Windows.Forms.PictureBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkFocusRename As System.Windows.Forms.CheckBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Public WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents cmdListToClipboard As System.Windows.Forms.Button
End Class
