#Region "Imports"

Imports System.Windows.Forms.DialogResult
Imports System.Windows.Forms.MessageBoxIcon
Imports System.Windows.Forms.MessageBoxButtons
Imports System.Windows.Forms.CheckState
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Compression

#End Region

Module Allgemein

#Region "Declarations"

    ''' <summary>
    ''' maximum number of transactionpartners for demo-version
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVDEMOMaxTP As Integer = 5

    ''' <summary>
    ''' maximum number of loadcarrier for demo-version
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVDEMOMaxLT As Integer = 2

    ''' <summary>
    ''' maximum number of transactionheader-entries for demo-version
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVDEMOMaxTranscations As Integer = 100

    ''' <summary>
    ''' licence object for validating
    ''' </summary>
    ''' <remarks></remarks>
    Public Licence As New clsLicence

    ''' <summary>
    ''' enumeration of available elements
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Elementtypes
        tp = 1
        lt = 2
    End Enum

    ''' <summary>
    ''' Info data for Name in AboutBox
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVAuthorName As String = "Max Mustermann"

    ''' <summary>
    ''' Info data for Street in AboutBox
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVAuthorStreet As String = "Musterstraße 1"

    ''' <summary>
    ''' Info data for City in AboutBox
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVAuthorCity As String = "D 12345 Musterstadt"

    ''' <summary>
    ''' Info data for Tel in AboutBox
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVAuthorTel As String = ""

    ''' <summary>
    ''' Info data for Mobile in AboutBox
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVAuthorMobile As String = "Mobil +49(0)170 000 00 00"

    ''' <summary>
    ''' Info data for Web in AboutBox
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVAuthorWeb As String = "http://www.pallet-software.example"

    ''' <summary>
    ''' Info data for E-Mail in AboutBox
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVAuthorMail As String = "info@pallet-software.example"

    ''' <summary>
    ''' Additional info for AboutBox (Line 1)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVAppInfo1 As String = "Iconset by Jane Doe"

    ''' <summary>
    ''' Additional info for AboutBox (Line 2)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVAppInfo2 As String = "http://icons.example"

    ''' <summary>
    ''' Additional info for AboutBox (Line 3)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const GVAppInfo3 As String = ""

#End Region

#Region "Functions"
    ''' <summary>
    ''' load ContextMenuStrip before displaying it
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <remarks></remarks>
    Public Sub cmnu_grid_Open(ByVal sender As Object, ByVal x As Integer, ByVal y As Integer)

        ' delete entries in context menu
        frmMain.mnucolumns.DropDownItems.Clear()

        Dim dtgCols As DataGridViewColumnCollection
        Dim NewMenu As ToolStripMenuItem

        ' step through list of columns and create 
        ' click menu items
        dtgCols = CType(sender, DataGridView).Columns
        For i As Integer = 0 To dtgCols.Count - 1
            NewMenu = New ToolStripMenuItem
            AddHandler NewMenu.Click, New EventHandler(AddressOf MyMenuItems_Click)
            With NewMenu
                .Text = dtgCols(i).HeaderText
                .Tag = dtgCols(i).Name
                If dtgCols(i).Visible Then
                    .Checked = True
                Else
                    .Checked = False
                End If

                ' add submenu to context menu
                frmMain.mnucolumns.DropDownItems.Add(NewMenu)
            End With
        Next

        ' show menu
        frmMain.cmnu_grid.Tag = sender
        frmMain.cmnu_grid.Show(sender, x, y)

    End Sub

    ''' <summary>
    ''' load Group-Object to dropdown/combobox
    ''' </summary>
    ''' <param name="ComboBox"></param>
    ''' <param name="Gruppe"></param>
    ''' <param name="ComboHandler"></param>
    ''' <remarks></remarks>
    Public Sub Fill_GroupCombo(ByVal ComboBox As ComboBox, ByVal Gruppe As clsGruppeBase, ByVal ComboHandler As EventHandler)

        ' remove handler while reseting datasource
        RemoveHandler ComboBox.SelectedIndexChanged, ComboHandler

        Dim SelectedKey As Integer = 0
        If Not IsNothing(ComboBox.SelectedItem) Then
            SelectedKey = ComboBox.SelectedItem.key
        End If

        ' clear list of combobox items
        ComboBox.Items.Clear()

        ' create empty groupelement for empty value
        Dim dummy As New clsGruppenelement
        dummy.name = ""
        dummy.Key = CLng(0)

        ' add empty value to combobox items
        ComboBox.Items.Add(dummy)

        ' add new items to combobox
        For Each Element In Gruppe.Groupelements
            ComboBox.Items.Add(Element)
        Next

        ' define combobox display member
        ComboBox.DisplayMember = "name"

        ' reset selected index
        For i As Integer = 0 To ComboBox.Items.Count - 1
            If ComboBox.Items(i).key = SelectedKey Then
                ComboBox.SelectedItem = ComboBox.Items(i)
                Exit For
            End If
        Next

        dummy = Nothing

        ' reactive handler
        AddHandler ComboBox.SelectedIndexChanged, ComboHandler

    End Sub

    ''' <summary>
    ''' load Userfields to dropdown/combobox
    ''' </summary>
    ''' <param name="UserfieldNo"></param>
    ''' <param name="DBEinstellungen"></param>
    ''' <param name="UserfieldControl"></param>
    ''' <param name="tp1_key"></param>
    ''' <param name="tp2_key"></param>
    ''' <remarks></remarks>
    Public Sub Fill_Userfield(ByVal UserfieldNo As Integer, ByVal DBEinstellungen As clsEinstellungenDB, ByVal UserfieldControl As ComboBox, Optional ByVal tp1_key As Integer = 0, Optional ByVal tp2_key As Integer = 0)

        ' get current value of combobox text
        Dim control_value As String = UserfieldControl.Text

        ' create empty data-values
        Dim Member As String
        Dim Query As String = ""

        Member = ""

        UserfieldControl.DataSource = Nothing
        UserfieldControl.Sorted = True

        ' define control values by userfield filltype
        Select Case DBEinstellungen.Userfield_FillType(UserfieldNo)

            Case clsEinstellungenDB.UserfieldFillTypes.AutoFill

                Member = "userfield" & UserfieldNo
                UserfieldControl.AutoCompleteMode = AutoCompleteMode.Suggest
                UserfieldControl.AutoCompleteSource = AutoCompleteSource.ListItems

                ' first, get list of distinct values
                Query = "SELECT DISTINCT userfield" & UserfieldNo _
                        & " FROM bewegungen_kopf WHERE userfield" & UserfieldNo _
                        & " <> '' "

                Select Case DBEinstellungen.Userfield_AutofillType(UserfieldNo)
                    Case clsEinstellungenDB.UserfieldAutoFillTypes.FillFromTP
                        If tp1_key = 0 Or tp2_key = 0 Then
                            Exit Select
                        Else

                            ' apply tp1_key and tp2_key to filter list
                            Query = Query _
                                    & "AND (bewegungen_kopf.tp1_key=" & tp1_key _
                                    & " OR bewegungen_kopf.tp2_key=" & tp1_key _
                                    & " OR bewegungen_kopf.tp1_key=" & tp2_key _
                                    & " OR bewegungen_kopf.tp2_key=" & tp2_key _
                                    & ") "
                        End If
                    Case clsEinstellungenDB.UserfieldAutoFillTypes.FillGlobal
                        Exit Select
                End Select

                ' filter list by selected timeperiod
                If DBEinstellungen.Userfield_FillFromSelection(UserfieldNo) Then
                    Dim datvorvon As String = ""
                    Dim datvorbis As String = ""

                    If frmMain.cb_abdatum.Checked Then
                        datvorvon = " AND bewegungen_kopf.zeit >= '" & GetTimestamp(DateValue(CStr(frmMain.dtpabdatum.Value))) & "'"
                    End If

                    If frmMain.cb_bisdatum.Checked Then
                        datvorbis = " AND bewegungen_kopf.zeit < '" & GetTimestamp(DateValue(CStr(frmMain.dtpbisdatum.Value.AddDays(1)))) & "'"
                    End If

                    Query = Query & datvorvon & datvorbis
                End If

            Case clsEinstellungenDB.UserfieldFillTypes.Userlist

                Member = "value"
                UserfieldControl.AutoCompleteMode = AutoCompleteMode.Suggest
                UserfieldControl.AutoCompleteSource = AutoCompleteSource.ListItems

                ' get list of values from table userlist
                Query = "SELECT value FROM userlist WHERE userfield_number = " & UserfieldNo

            Case Else

                ' do not show list and disable add/edit for user
                UserfieldControl.AutoCompleteMode = AutoCompleteMode.None
                UserfieldControl.AutoCompleteSource = AutoCompleteSource.None
        End Select

        ' load datasource from database
        UserfieldControl.DataSource = Database.DBSpecial.GetDataset(Query).Tables("table")
        UserfieldControl.DisplayMember = Member

        ' get and reset value of combobox text
        UserfieldControl.Text = control_value

    End Sub

    ''' <summary>
    ''' evaluate menu click to update datagrid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MyMenuItems_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim dtgCols As DataGridViewColumnCollection
        Dim dtg As DataGridView
        dtg = CType(frmMain.cmnu_grid.Tag, DataGridView)

        ' show/hide column
        dtgCols = dtg.Columns
        dtgCols.Item(sender.tag).visible = Not sender.checked

    End Sub

    ''' <summary>
    ''' get all set parameters and assign them to datagrid
    ''' </summary>
    ''' <param name="dataGrid"></param>
    ''' <remarks></remarks>
    Public Sub grd_SetColumnState(ByVal dataGrid As DataGridView)

        Dim Columnstate As String = ""
        Columnstate = Database.SystemGet(dataGrid.Name & "|benutzerkey_" & DBBenutzer.key)

        Dim states() As String
        If Columnstate = "" Then
            ' check default values
            Dim default_values() As String = Split(My.Resources.grd_default_values, vbNewLine)

            For i As Integer = 0 To default_values.Length - 1
                Dim dgname() As String = Split(default_values(i), "~")
                If dgname(0) = dataGrid.Name.ToLower() Then
                    states = Split(dgname(1), "|")
                    Exit For
                End If
            Next
        Else

            ' get values from database
            states = Split(Columnstate, "|")
        End If

        If IsNothing(states) Then Exit Sub

        If states.Length > 0 Then
            Dim cols() As String = Split(states(0), ";")

            ' get highest display index to define length of for-schleife
            ' to sort columns in correct order
            Dim max_index As Integer = 0
            Dim index As Integer
            For i As Integer = 0 To cols.Length - 1
                index = CInt(Val(cols(i).Split(",")(1)))
                If max_index < index Then max_index = index
            Next

            ' sort display index against given displayindex 
            ' (this maybe necessary for changes in column-design)
            Dim displayindex As Integer
            Dim col_name As String = ""
            Dim col_visible As Boolean = False
            Dim col_width As Integer

            For i As Integer = 0 To max_index
                For j As Integer = 0 To cols.Length - 1
                    displayindex = CInt(Val(cols(j).Split(",")(1)))
                    If displayindex = i Then
                        col_name = cols(j).Split(",")(0)
                        col_width = CInt(Val(cols(j).Split(",")(2)))
                        col_visible = cols(j).Split(",")(3)

                        ' add check for possibly missing columns
                        ' after new release
                        Try
                            dataGrid.Columns(dataGrid.Columns(col_name).Index).DisplayIndex() = displayindex
                            dataGrid.Columns(dataGrid.Columns(col_name).Index).Width() = col_width
                            dataGrid.Columns(dataGrid.Columns(col_name).Index).Visible() = col_visible
                        Catch
                        End Try
                    End If
                Next
            Next
        End If

        If states.Length > 1 Then
            Try
                ' set sorted column
                Dim s() As String = Split(states(1), ",")
                ' add check for possibly missing columns
                ' after new release
                dataGrid.Sort(dataGrid.Columns(dataGrid.Columns(s(0)).Index), IIf(s(1) = "2", ListSortDirection.Descending, ListSortDirection.Ascending))
            Catch
            End Try
        End If

    End Sub

    ''' <summary>
    ''' get current sort order and visiblity of columns from datagrid
    ''' </summary>
    ''' <param name="dataGrid"></param>
    ''' <returns>string containing parameters for datagrid</returns>
    ''' <remarks></remarks>
    Public Function grd_GetColumnState(ByVal dataGrid As DataGridView)

        Dim Columnstate As String = ""
        Dim col As DataGridViewColumn
        For Each col In dataGrid.Columns
            If Columnstate.Length > 0 Then Columnstate = Columnstate & ";"
            Columnstate = Columnstate & col.Name & "," & col.DisplayIndex & "," & col.Width & "," & col.Visible
        Next

        If Not IsNothing(dataGrid.SortedColumn) Then
            Columnstate = Columnstate & "|" & dataGrid.SortedColumn.Name & "," & dataGrid.SortOrder
        End If

        Return Columnstate.ToString()

    End Function

    ''' <summary>
    ''' get keys of selected rows from datagrid
    ''' </summary>
    ''' <param name="grid"></param>
    ''' <param name="KeyName"></param>
    ''' <param name="CurrentKey"></param>
    ''' <returns>list of ID`s</returns>
    ''' <remarks></remarks>
    Public Function GetSelectedKeys(ByVal grid As DataGridView, Optional ByRef CurrentKey As Integer = Nothing, Optional ByVal KeyName As String = "key") As List(Of Integer)

        Dim SelectedKeys As New List(Of Integer)
        Dim ThisKey As Integer

        With grid

            If IsNothing(grid.CurrentRow) Then
                CurrentKey = 0
            Else
                CurrentKey = CInt(grid.CurrentRow.Cells(.Columns(KeyName).Index).Value)
            End If

            For i As Integer = 0 To .SelectedRows.Count - 1
                ThisKey = CInt(.SelectedRows(i).Cells(.Columns(KeyName).Index).Value)
                SelectedKeys.Add(ThisKey)
            Next

        End With

        Return SelectedKeys

    End Function

    ''' <summary>
    ''' get text for displaying current licence information
    ''' </summary>
    ''' <param name="Licence"></param>
    ''' <returns>text</returns>
    ''' <remarks></remarks>
    Public Function GetLicenceInfo(ByVal Licence As clsLicence) As String

        Dim TextOut As String = ""

        If Licence.Valid Then

            If Not Licence.Reguser = "" Then
                TextOut = Init.ml.getML("Reguser") & vbNewLine
                TextOut = TextOut & Licence.Reguser & vbNewLine
            End If

            If Licence.LicenceNo > 0 Then
                TextOut = TextOut & Init.ml.getML("LicenceNo") & " "
                TextOut = TextOut & Licence.LicenceNo & vbNewLine
            End If

            If Not Licence.EndDate = Nothing Then
                TextOut = TextOut & Init.ml.getML("EndDate") & " "
                TextOut = TextOut & Licence.EndDate & vbNewLine
            End If

            If Not Licence.Text_extern = "" Then
                TextOut = TextOut & Init.ml.getML("Text_extern") & vbNewLine
                TextOut = TextOut & Licence.Text_extern & vbNewLine
            End If

        Else
            TextOut = "DEMO-Version"
        End If

        Return TextOut

    End Function

    ''' <summary>
    ''' generate licence text, depending on given data
    ''' or validate String for given key
    ''' </summary>
    ''' <param name="Text">Key or String for generation</param>
    ''' <param name="code">Define Code or Decode</param>
    ''' <param name="Valid">Is Licence Valid or not</param>
    ''' <returns>Licence</returns>
    ''' <remarks></remarks>
    Public Function CodeString(ByVal Text As String, ByVal code As Boolean, Optional ByRef Valid As Boolean = Nothing) As String

        Valid = False

        Dim TextList As New List(Of Integer)
        Dim Value As String = ""

        ' create integer-list
        If code Then

            ' generate keys

            ' Exit if text is nothing
            If Text.Length < 1 Then Return ""

            ' generate checkvalue from text
            Dim checkvalue As String = clsHash.HashString(Text, clsHash.HASH.SHA1)

            ' add hash
            For i As Integer = 0 To 19
                TextList.Add(Asc(checkvalue.Substring(i, 1)))
            Next

            ' add text
            For i As Integer = 0 To Text.Length - 1
                TextList.Add(Asc(Text.Substring(i, 1)))
            Next

            ' add hash
            For i As Integer = 20 To 39
                TextList.Add(Asc(checkvalue.Substring(i, 1)))
            Next
        Else

            ' decode key
            TextList = HexStrToList(Text)

            ' exit if string includes wrong format
            If TextList.Count < 41 Then Return ""

        End If

        Dim startpos As Integer
        Dim endpos As Integer
        Dim stepsize As Integer

        If code Then
            startpos = 0
            endpos = TextList.Count - 1
            stepsize = 1
        Else
            startpos = TextList.Count - 1
            endpos = 0
            stepsize = -1
        End If

        ' start calculation
        For i As Integer = 1 To TextList.Count

            If code Then

                ' shift first element
                TextList.Add(TextList.Item(0))
                TextList.RemoveAt(0)

            End If

            ' calculate each element
            For j As Integer = startpos To endpos Step stepsize

                If code Then
                    If j Mod 2 = 0 Then

                        ' add first value for even elements
                        If j < endpos Then
                            TextList(j) = (TextList(j) + TextList(j + 1)) Mod 256
                        Else
                            TextList(j) = (TextList(j) + TextList(startpos)) Mod 256
                        End If

                    Else

                        ' subtract previous value for odd elements
                        TextList(j) = TextList(j) - TextList(j - 1)
                        If TextList(j) < 0 Then TextList(j) = 256 + TextList(j)

                    End If
                Else

                    If j Mod 2 = 0 Then

                        ' subtract first value for even elements
                        If j < startpos Then
                            TextList(j) = TextList(j) - TextList(j + 1)
                        Else
                            TextList(j) = (TextList(j) - TextList(endpos)) Mod 256
                        End If

                        If TextList(j) < 0 Then TextList(j) = 256 + TextList(j)

                    Else

                        ' add previous value for odd elements
                        TextList(j) = (TextList(j) + TextList(j - 1)) Mod 256

                    End If
                End If
            Next

            If Not code Then

                ' shift last element
                TextList.Insert(0, TextList.Item(TextList.Count - 1))
                TextList.RemoveAt(TextList.Count - 1)

            End If
        Next

        If code Then
            Value = ListToHexStr(TextList)
            Valid = True
            Return Value
        Else
            Dim checkvalue As String = ""
            Dim value1 As String

            ' decode list to string
            For i As Integer = 0 To TextList.Count - 1
                checkvalue = checkvalue & Chr(TextList(i))
            Next

            ' get checkvalue and text
            value1 = checkvalue.Substring(0, 20) & checkvalue.Substring(checkvalue.Length - 20, 20)
            Value = checkvalue.Substring(20, checkvalue.Length - 40)

            Valid = IIf(value1 = clsHash.HashString(Value, clsHash.HASH.SHA1), True, False)

            If Valid Then Return Value Else Return ""
        End If

    End Function

    ''' <summary>
    ''' convert integer-list into hexadecimal string
    ''' </summary>
    ''' <param name="list"></param>
    ''' <returns>hexadecimal string</returns>
    ''' <remarks></remarks>
    Private Function ListToHexStr(ByVal list As List(Of Integer))
        Dim newText As Object = ""
        For i As Integer = 0 To list.Count - 1
            ' add leading zero
            newText = newText & Hex(list(i)).ToString().PadLeft(2, "0")
        Next

        Return newText
    End Function

    ''' <summary>
    ''' convert hexadecimal string int integer-list 
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns>integer-list</returns>
    ''' <remarks></remarks>
    Private Function HexStrToList(ByVal text As String) As List(Of Integer)
        Dim keys As New List(Of Integer)
        For i As Integer = 0 To text.Count - 1 Step 2
            Try
                ' convert single hexadecimal value into integer
                ' and add
                keys.Add(Convert.ToInt32(text.Substring(i, 2), 16))
            Catch
                ' clear whole list in case of errors inside the string
                keys.Clear()
                Return keys
            End Try
        Next

        Return keys
    End Function

    ''' <summary>
    ''' compare versions, if version to check is smaller
    ''' </summary>
    ''' <param name="VersionToCheck">Version to check</param>
    ''' <param name="VersionToCheckAgainst">Version to check against</param>
    ''' <returns>Result of comparison</returns>
    ''' <remarks></remarks>
    Public Function IsVersionSmaller(ByVal VersionToCheck As String, ByVal VersionToCheckAgainst As String) As Boolean

        Dim VersSplit1() As String = VersionToCheck.Split(CChar("."))
        Dim VersSplit2() As String = VersionToCheckAgainst.Split(CChar("."))

        If Not VersSplit1.Length = 4 Or Not VersSplit2.Length = 4 Then
            Return False
        End If

        If Integer.Parse(VersSplit1(0)) > Integer.Parse(VersSplit2(0)) Then Return False
        If Integer.Parse(VersSplit1(0)) < Integer.Parse(VersSplit2(0)) Then Return True

        If Integer.Parse(VersSplit1(1)) > Integer.Parse(VersSplit2(1)) Then Return False
        If Integer.Parse(VersSplit1(1)) < Integer.Parse(VersSplit2(1)) Then Return True

        If Integer.Parse(VersSplit1(2)) > Integer.Parse(VersSplit2(2)) Then Return False
        If Integer.Parse(VersSplit1(2)) < Integer.Parse(VersSplit2(2)) Then Return True

        If Integer.Parse(VersSplit1(3)) > Integer.Parse(VersSplit2(3)) Then Return False
        If Integer.Parse(VersSplit1(3)) < Integer.Parse(VersSplit2(3)) Then Return True

        Return False

    End Function

    ''' <summary>
    ''' convert date to unixtimestamp
    ''' </summary>
    ''' <param name="FromDateTime"></param>
    ''' <returns>unixtimestamp</returns>
    ''' <remarks></remarks>
    Public Function GetTimestamp(ByVal FromDateTime As DateTime) As Int64

        ' start of unixtimestamp
        Dim startDate As New DateTime(1970, 1, 1)
        Dim timeSpan As TimeSpan = FromDateTime.Subtract(startDate)

        ' convert to seconds
        GetTimestamp = CLng(Math.Abs(timeSpan.TotalSeconds))

    End Function

    ''' <summary>
    ''' convert unixtimestamp to date
    ''' </summary>
    ''' <param name="unixTimestamp"></param>
    ''' <returns>date</returns>
    ''' <remarks></remarks>
    Public Function GetDateFromTimestamp(ByVal unixTimestamp As Int64) As DateTime

        Dim currDate As DateTime = New DateTime(1970, 1, 1)
        Dim maxSeconds As Integer = Int32.MaxValue

        If unixTimestamp > maxSeconds Then
            For i As Int64 = 1 To Int(unixTimestamp / maxSeconds)
                currDate = DateAdd(DateInterval.Second, maxSeconds, currDate)
            Next
            Return DateAdd(DateInterval.Second, (unixTimestamp Mod maxSeconds), currDate)
        Else
            Return DateAdd(DateInterval.Second, unixTimestamp, currDate)
        End If

    End Function

    ''' <summary>
    ''' get database type from settings
    ''' </summary>
    ''' <returns>database type</returns>
    ''' <remarks></remarks>
    Public Function GetDBType() As clsDatenbank.DBTypes
        Dim databasetype As String = My.Settings.DBType
        If IsNumeric(databasetype) Then
            If CInt(databasetype) >= clsDatenbank.DBTypes.SQLite And CInt(databasetype) <= clsDatenbank.DBTypes.PostgreSQL Then
                Return CInt(databasetype)
            Else
                Return clsDatenbank.DBTypes.SQLite
            End If
        Else

            Return clsDatenbank.DBTypes.SQLite

        End If
    End Function

    ''' <summary>
    ''' display given logtext
    ''' </summary>
    ''' <param name="LogText"></param>
    ''' <param name="DBName"></param>
    ''' <param name="DBtype"></param>
    ''' <remarks></remarks>
    Public Sub ShowLogText(ByVal LogText As String, ByVal DBName As String, ByVal DBtype As String)

        Try
            ' check logtext
            If Not LogText = "" Then

                Const FilePart As String = "Palettenkonto_DBCreateLog"

                Dim datNow As Date = Now()
                Dim strFilePath As String = ""
                Dim strFileName As String = Microsoft.VisualBasic.Format(datNow, "yyyyMMddHHmmss")

                ' define filepath
                strFilePath = My.Computer.FileSystem.SpecialDirectories.MyDocuments.ToString() _
                                & "\palettenkonto\"

                ' define filehead and add database infos
                LogText = "Logfile Palettenkonto " & Application.ProductVersion _
                            & " (" & Microsoft.VisualBasic.Format(datNow, "dd.MM.yyyy HH:mm:ss") & ")" & vbNewLine _
                            & "Datenbank: " & DBName & " (" & DBtype & ")" & vbNewLine & vbNewLine & LogText

                ' create directory if not exist
                If Not System.IO.Directory.Exists(strFilePath) Then
                    System.IO.Directory.CreateDirectory(strFilePath)
                End If

                ' define path and name of logile
                strFilePath = strFilePath & FilePart & "_" & strFileName & ".txt"

                ' write logfiile
                System.IO.File.WriteAllText(strFilePath, LogText)

                ' ask user, if log should be display after writing
                If MessageBox.Show(Init.ml.getML("message029"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim info As New System.Diagnostics.ProcessStartInfo
                    info.Arguments = """" _
                            & strFilePath _
                            & """"
                    info.FileName = "notepad.exe"
                    System.Diagnostics.Process.Start(info)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(Init.ml.getML("message000", ex.Message), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Check if current character is a number
    ''' </summary>
    ''' <param name="KeyChar"></param>
    ''' <returns>Boolean result</returns>
    ''' <remarks></remarks>
    Public Function IsInputNumber(ByVal KeyChar As Char) As Boolean
        If Not Asc(KeyChar) = 8 Then
            If Asc(KeyChar) < 48 Or Asc(KeyChar) > 57 Then
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Show warning message, if data was changed
    ''' </summary>
    ''' <returns>Boolean result</returns>
    ''' <remarks></remarks>
    Public Function RealyLooseChanges() As Boolean
        If MessageBox.Show(Init.ml.getML("message011"), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Return False
        Return True
    End Function

#End Region

End Module
