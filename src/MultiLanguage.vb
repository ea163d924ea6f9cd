#Region "Imports"

Imports System.IO
#End Region

Public Class MultiLanguage

    #Region "Declarations"

    ''' <summary>
    ''' Must be set, for example through setFile, before getML or the calls that default to it.
    ''' </summary>
    Public gLangFile As String = "" 'The Language File
    Public gLang As String = "" 'The Programs Current Language from the Languagefile

    Private boolFormControlsWritten As Boolean = False
    Private form As New Form
    Private combo As New ComboBox
    Private tempLangFile As String = ""


    #End Region

    #Region "General"

    ''' <summary>
    ''' Reading the last choosen language from the file
    ''' </summary>
    ''' <param name="sFile">The Languagefile</param>
    ''' <returns>A string with the language</returns>
    ''' <remarks></remarks>
    Public Function getSavedLang(Optional sFile As String = "") As String

        Dim lines() As String
        If sFile = "" Then
            lines = System.IO.File.ReadAllLines(gLangFile, System.Text.Encoding.UTF8)
        Else
            lines = System.IO.File.ReadAllLines(sFile, System.Text.Encoding.UTF8)
        End If
       
        Return lines(0)

    End Function

    ''' <summary>
    ''' Reads the available languages from a file
    ''' </summary>
    ''' <param name="sFile">The Languagefile</param>
    ''' <returns>A list of available languages</returns>
    ''' <remarks></remarks>
    Public Function getLangs(sFile As String) As List(Of String)

        Dim allLines As List(Of String) = New List(Of String)
        If getLangCount(sFile) <= 0 Then
            allLines.Add("Error")
            Return allLines
        End If

        Dim lines() As String
        lines = System.IO.File.ReadAllLines(sFile, System.Text.Encoding.UTF8)

        Dim i As Integer
        For i = 0 To UBound(lines)
            If lines(i).StartsWith(";[") Then
                ' A header line ";[Name" becomes "Name", and any "//" comment after the name is
                ' cut off.
                lines(i) = lines(i).Substring(2).ToString
                Dim s As Integer = lines(i).IndexOf("//")
                If s <> -1 Then
                    lines(i) = lines(i).Substring(0, s)
                End If
                allLines.Add(lines(i))
            End If
        Next

        Return allLines

    End Function

    ''' <summary>
    ''' Sets the Language to switch to
    ''' </summary>
    ''' <param name="sLang">A String with the language</param>
    ''' <returns>Number one</returns>
    ''' <remarks></remarks>
    Public Function setLang(sLang As String)

        gLang = sLang

        Return 1

    End Function

    ''' <summary>
    ''' Sets the File to read the Language from
    ''' </summary>
    ''' <param name="sFile">The Languagefile</param>
    ''' <param name="bSetSavedLang">Whether or not to set the Language to the old one</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function setFile(sFile As String, Optional bSetSavedLang As Boolean = False)

        gLangFile = sFile

        If bSetSavedLang = True Then
            gLang = getSavedLang(sFile)
        End If

        Return 1

    End Function

    ''' <summary>
    ''' Returns a string from a Language from the Languagefile
    ''' </summary>
    ''' <param name="sExpression">The Key to the String you want</param>
    ''' <param name="sVariables">The Values for the Parameters</param>
    ''' <returns>A String</returns>
    ''' <remarks></remarks>
    Public Function getML(sExpression As String, ParamArray sVariables() As String) As String

        If sExpression = "" Then Return ""
        Try

            If gLang = "" Then Return "Error1"
            If gLangFile = "" Then Return "Error2"

            Dim lines() As String = System.IO.File.ReadAllLines(gLangFile)
            Dim lineStart As Integer = -1 'Startline

            Dim y As Integer
            For y = 1 To UBound(lines)
                ' The whole name must match, as getLangs reads it, not only its beginning.
                If lines(y).StartsWith(";[") AndAlso Split(lines(y).Substring(2), "//")(0) = gLang Then
                    lineStart = y
                End If
            Next

            If lineStart = -1 Then Return "Error3"
            For i As Integer = lineStart + 1 To UBound(lines)
                ' A line ending in "];" closes the section, so a key is looked up only inside the
                ' current language's section.
                If lines(i).EndsWith("];") Then Return "Text not found '" & sExpression & "'"
                If lines(i).StartsWith("//") Then Continue For
                ' Only the text between the first and second "=" is used. A matching key on a line
                ' without "=" throws, and that is returned as "Error6".
                Dim pos() As String = Split(lines(i), "=")
                If Trim(pos(0)) = Trim(sExpression) Then
                    If UBound(sVariables) >= 0 Then
                        ' Values are inserted before the "//" cut and the "%n" conversion, so
                        ' those markers inside a value are also processed.
                        pos(1) = replaceParameters(sVariables, pos(1))
                    End If
                    Dim s As Integer = pos(1).IndexOf("//")
                    If s <> -1 Then
                        pos(1) = pos(1).Substring(0, s)
                    End If
                    pos(1) = pos(1).Replace("%n", vbCrLf)
                    Return Trim(pos(1))
                End If
            Next
            Return "Error5" 'Wenn die lineEnd Suche fehlgeschlagen ist.

        Catch ex As Exception

            Return "Error6"

        End Try

    End Function

    #End Region

    #Region "Internal"

    ''' <summary>
    ''' Returns how many Languages are available
    ''' </summary>
    ''' <param name="sFile">The Languagefile</param>
    ''' <returns>Integer</returns>
    ''' <remarks></remarks>
    Public Function getLangCount(Optional sFile As String = "") As Integer

        Dim iCount As Integer
        Dim i As Integer = 0
        Dim data As String = ""

        If sFile = "" Then
            data = System.IO.File.ReadAllText(gLangFile)
        Else
            data = System.IO.File.ReadAllText(sFile)
        End If

        ' An empty file gives -1. Otherwise at least 1 is returned, so getLangs reports "Error"
        ' only for an empty file.
        If data.ToString = "" Then Return -1
        iCount = 0
        i = 0

        For y As Integer = 0 To 1000 '(hier max language zahl)
            ' The search starts at index 1, so a ";[" at the very start of the file is not
            ' counted. The result is that count plus one.
            i = data.IndexOf(";[", i + 1)
            If i = -1 Then
                Exit For
            End If
            iCount = iCount + 1
        Next

        Return iCount + 1

    End Function

    ''' <summary>
    ''' Returns how many Parameter which can be replaced are at a String
    ''' </summary>
    ''' <param name="data">The String to check for the Parameters</param>
    ''' <returns>Integer</returns>
    ''' <remarks></remarks>
    Function getVarCount(data As String) As Integer

        Dim iCount As Integer = 0
        Dim i As Integer = 0
        For y As Integer = 0 To Len(data)
            ' The search starts after index 0, so a marker at the first character is not counted.
            i = data.IndexOf("%var", i + 1)

            If i = -1 Then
                Exit For
            End If

            iCount = iCount + 1
        Next
        Return iCount

    End Function

    ''' <summary>
    ''' Replaces the parameters in a String with the values from parameters
    ''' </summary>
    ''' <param name="parameters">The parameters to replace with</param>
    ''' <param name="data">The string containing parameters to replace</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Private Function replaceParameters(parameters As Array, data As String) As String

        Dim sParameters() As String = parameters
        Dim MLCLASS As New MultiLanguage

        'add space infront of data
        data = data.Insert(0, " ")

        ' Substitution happens only when the number of values equals the number of "%var" markers;
        ' otherwise the text becomes "Error". Example: "Saved %var of %var" with ("3", "5") gives
        ' "Saved 3 of 5".
        If UBound(sParameters) + 1 = MLCLASS.getVarCount(data) Then
            Dim pos As Integer
            For i As Integer = 0 To MLCLASS.getVarCount(data) - 1
                pos = data.IndexOf("%var")
                data = data.Remove(pos, 4)
                data = data.Insert(pos, sParameters(i))
            Next
            data = data.Remove(0, 1)

            Return data
        Else
            Return "Error"
        End If

    End Function

    #End Region

    #Region "FormMethods"

    ''' <summary>
    ''' Creates the Form, validates the Language and shows the Form
    ''' </summary>
    ''' <param name="sFile">The Languagefile</param>
    ''' <remarks></remarks>
    Public Sub formLangSelect(sFile As String)

        If sFile = "" Then Exit Sub

        ' The dialog and its controls are built once and reused. Only the list items are refreshed
        ' on each call.
        If boolFormControlsWritten = False Then
            'form properties
            With form
                .Text = "Select Your Language"
                .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
                .Size = New Size(230, 115)
                .StartPosition = FormStartPosition.CenterScreen
            End With

            'Declaring classes
            Dim lbl As New Label
            Dim btn As New Button

            With combo
                .Location = New Point(70, 20)
                .Width = .Width + 10
            End With

            With lbl
                .Text = "Language"
                .Location = New Point(8, 20)
            End With

            With btn
                .Text = "OK"
                .Location = New Point(combo.Location.X + combo.Width - btn.Width, 50)
            End With

            'adding controls
            form.Controls.Add(combo)
            form.Controls.Add(lbl)
            form.Controls.Add(btn)

            'set bool so its only gonna add controls once
            boolFormControlsWritten = True
            'add btn_eventhandler
            AddHandler btn.Click, AddressOf button_Click
        End If

        'read file and set name to the text
        tempLangFile = sFile 'the file stuff hat immer gekommen nachdem das Form angezeigt wurde.

        'clear items from combobox
        combo.Items.Clear()

        'get languages and add them to the combobox
        Dim asd As New List(Of String)
        asd = getLangs(sFile)

        combo.Text = "Select your Language"

        For i As Integer = 0 To asd.Count - 1
            combo.Items.Add(asd(i))
        Next

        'show form
        form.ShowDialog()

    End Sub

    ''' <summary>
    ''' Changes the Language in the file after clicking Ok in the Form and restarts the Application
    ''' </summary>
    ''' <param name="sender">The button clicked</param>
    ''' <param name="e">The state of the event click</param>
    ''' <remarks></remarks>
    Private Sub button_Click(sender As Object, e As EventArgs)
        Try
            If combo.SelectedIndex <> -1 Then 'End if combo.selecteditem
                ' The dialog closes before the file is rewritten, so the messages below appear
                ' without it.
                form.Close()

                If combo.Items(combo.SelectedIndex) = getSavedLang(tempLangFile) Then
                    MessageBox.Show("You already have this Language saved!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                Dim sr As New StreamReader(tempLangFile)
                Dim FileContent As New List(Of String)


                While Not sr.EndOfStream
                    FileContent.Add(sr.ReadLine)
                End While

                sr.Close()

                FileContent(0) = combo.Items(combo.SelectedIndex) 'writing the language into the LangFile.
                Dim sw As New StreamWriter(tempLangFile)
                For Each line As String In FileContent
                    sw.WriteLine(line)
                Next
                sw.Flush()
                sw.Close()

                If MessageBox.Show("Restart Application to change the Language to " & combo.Items(combo.SelectedIndex) & "?", "Restart", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The new language takes effect only after a restart, since texts are set when
                    ' forms are filled.
                    Application.Restart()
                End If
                End If

            Else
                MessageBox.Show("You must select a Language", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Unknown Error. Try it again, please.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Sub SetLanguageinLangFile(LanguageName As String) 'For changing the language without using the formLangSelect Method


        Dim sr As New StreamReader(gLangFile)
        Dim FileContent As New List(Of String)


        While Not sr.EndOfStream
            FileContent.Add(sr.ReadLine)
        End While

        sr.Close()

        ' There is no error handling here, so an empty or missing file throws to the caller.
        FileContent(0) = LanguageName 'writing the language into the LangFile.
        Dim sw As New StreamWriter(gLangFile)
        For Each line As String In FileContent
            sw.WriteLine(line)
        Next
        sw.Flush()
        sw.Close()

    End Sub

    ''' <summary>
    ''' Sets the Language for the given Control and his Subcontrols
    ''' </summary>
    ''' <param name="thing">The Form/Control to set the Language for (eg. Me or "Parent")</param>
    ''' <remarks>Every Control MUST have a name, and sub/parentnames are seperated with "_" (eg. lbl_Attention)</remarks>
    Sub Language_Set(thing As Object)

        If TypeOf thing Is Form Then
            ' For the main form only its two context menus are translated here; its own caption is
            ' left as it is.
            If thing.Name = "frmMain" Then
                'Collecting the context menus of the main form
                Dim contextMenus As New List(Of ContextMenuStrip)
                Dim contextItems As New List(Of ToolStripItem)
                contextMenus.Add(My.Forms.frmMain.cmnu_grid)
                contextMenus.Add(My.Forms.frmMain.cmnu_grid2)

                For Each cmnu As ContextMenuStrip In contextMenus
                    For Each item As ToolStripItem In cmnu.Items
                        GetMenues(item, contextItems)
                    Next

                    For Each contextItem As ToolStripItem In contextItems
                        ' Context menu items use their full name as key, not lowercased. The list
                        ' keeps growing across menus, so items of earlier menus are set again.
                        contextItem.Text = Init.ml.getML(contextItem.Name.ToString)
                    Next
                Next
            Else
                thing.Text = Init.ml.getML(thing.name.ToString)
            End If
        End If

        'Writing the Language into the Controls

        For Each ctrl As Control In thing.controls
            'Earch Control needs to have a Name!
            If ctrl.GetType.Name = "Label" AndAlso ctrl.Name.ToString.Contains("lbl_") Then
                'Setting the Label-Text to the Text thats assigned to the Name in Lang_xx.ini
                Dim nameparts() As String
                ' The key is the part after the first "_". Example: "lbl_Attention" uses
                ' "Attention", and "lbl_a_b" uses only "a".
                nameparts = ctrl.Name.ToString.Split("_")
                ctrl.Text = Init.ml.getML(nameparts(1))
            End If

            If ctrl.GetType.Name = "Button" AndAlso ctrl.Name.ToString.Contains("btn") Then
                If ctrl.Name.ToString.Contains("btn_") Then
                    Dim nameparts() As String
                    nameparts = ctrl.Name.ToString.Split("_")
                    ctrl.Text = Init.ml.getML(nameparts(1))
                Else
                    ctrl.Text = "」"
                    Dim nameparts() As String
                    nameparts = ctrl.Name.ToString.Split("_")
                    Dim ns As String = Init.ml.getML((nameparts(0)).Substring(3))
                    ns = IIf(ns.StartsWith("Text not found"), "", ns)

                    Dim FuckVS As New ToolTip
                    FuckVS.SetToolTip(ctrl, ns)
                End If
            End If

            If ctrl.GetType.Name = "CheckBox" AndAlso ctrl.Name.ToString.Contains("cb") Then
                If ctrl.Name.ToString.Contains("cb_") Then
                    Dim nameparts() As String
                    nameparts = ctrl.Name.ToString.Split("_")
                    ctrl.Text = Init.ml.getML(nameparts(1))
                Else
                    ctrl.Text = ""

                    ' Drops the first two characters of the name. Example: "cbActive" uses
                    ' "Active".
                    Dim ns As String = Init.ml.getML((ctrl.Name.ToString).Substring(2))
                    ns = IIf(ns.StartsWith("Text not found"), "", ns)

                    Dim FuckVS As New ToolTip
                    FuckVS.SetToolTip(ctrl, ns)
                End If
            End If

            If ctrl.GetType.Name = "RadioButton" AndAlso ctrl.Name.ToString.Contains("rb") Then
                If ctrl.Name.ToString.Contains("rb_") Then
                    Dim nameparts() As String
                    nameparts = ctrl.Name.ToString.Split("_")
                    ctrl.Text = Init.ml.getML(nameparts(1))
                Else
                    ctrl.Text = "」"

                    Dim ns As String = Init.ml.getML((ctrl.Name.ToString).Substring(2))
                    ns = IIf(ns.StartsWith("Text not found"), "", ns)

                    Dim FuckVS As New ToolTip
                    FuckVS.SetToolTip(ctrl, ns)
                End If
            End If

            If ctrl.GetType.Name = "GroupBox" Then
                If ctrl.Name.ToString.Contains("gb_") Then
                    Dim nameparts() As String
                    nameparts = ctrl.Name.ToString.Split("_")
                    ctrl.Text = Init.ml.getML(nameparts(1))
                End If
                ' Group boxes are searched for child controls whether or not their own caption was
                ' translated.
                Language_Set(ctrl)
            End If
            If ctrl.GetType.Name = "TabControl" Then
                Dim ctrlx As TabControl = CType(ctrl, TabControl)
                Dim i As Integer
                For i = 0 To ctrlx.TabCount - 1
                    ' Only pages whose caption starts with "_" are translated and searched for
                    ' child controls. After translation the caption no longer starts with "_", so
                    ' a later call skips those pages. Example: "_Orders" uses key "Orders".
                    If ctrlx.TabPages(i).Text.ToString.StartsWith("_") Then
                        Dim nameparts() As String
                        nameparts = ctrlx.TabPages(i).Text.ToString.Split("_")
                        ctrlx.TabPages(i).Text = Init.ml.getML(nameparts(1))
                        Language_Set(ctrlx.TabPages.Item(i))
                    End If
                Next
            End If
            If ctrl.GetType.Name = "FlowLayoutPanel" Then
                Dim ctrlx As FlowLayoutPanel = CType(ctrl, FlowLayoutPanel)
                Language_Set(ctrlx)
            End If

            If ctrl.GetType.Name = "Panel" Then
                Dim ctrlx As Panel = CType(ctrl, Panel)
                Language_Set(ctrlx)
            End If

            If ctrl.GetType.Name = "SplitContainer" Then
                Dim ctrlx As SplitContainer = CType(ctrl, SplitContainer)
                Language_Set(ctrlx.Panel1)
                Language_Set(ctrlx.Panel2)
            End If
            If ctrl.GetType.Name = "MenuStrip" Then
                Dim ctrlx As MenuStrip = CType(ctrl, MenuStrip)

                Dim menues As New List(Of ToolStripItem)
                For Each subthing As ToolStripItem In ctrlx.Items
                    GetMenues(subthing, menues)
                Next

                Dim nameparts() As String
                For Each things As ToolStripItem In menues
                    ' The key is the lowercased name before "ToolStripMenuItem". Example:
                    ' "FileToolStripMenuItem" uses key "file". Names without that suffix use the
                    ' whole lowercased name.
                    nameparts = Split(things.Name.Replace("ToolStripMenuItem", ",").ToLower, ",")
                    things.Text = Init.ml.getML(nameparts(0))
                Next
            End If

        Next

    End Sub

    ''' <summary>
    ''' Collects every item in depth order, including nested drop-down items. Items that are not
    ''' menu items are added but not descended into.
    ''' </summary>
    Private Sub GetMenues(Current As ToolStripItem, ByRef menues As List(Of ToolStripItem))
        menues.Add(Current)
        If TypeOf Current Is ToolStripMenuItem Then
            For Each itm2 As ToolStripItem In CType(Current, ToolStripMenuItem).DropDownItems
                GetMenues(itm2, menues)
            Next
        End If
    End Sub

#End Region

End Class
