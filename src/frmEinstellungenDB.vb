<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEinstellungenDB
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rb_fillfromtpUserfield_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_fillglobalUserfield_2 As System.Windows.Forms.RadioButton
    Friend WithEvents cb_fillfromselectionUserfield_2 As System.Windows.Forms.CheckBox
    Friend WithEvents rb_autofillUserfield_2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnopenuserlistUserfield_2 As System.Windows.Forms.Button
    Friend WithEvents btnopenuserlistUserfield_3 As System.Windows.Forms.Button
    Friend WithEvents rb_fillfromuserlistUserfield_3 As System.Windows.Forms.RadioButton
    Friend WithEvents gbautofilltype_Userfield_3 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_fillfromtpUserfield_3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_fillglobalUserfield_3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_noautofillUserfield_3 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_AliasUserfield_3 As System.Windows.Forms.Label
    Friend WithEvents cb_fillfromselectionUserfield_3 As System.Windows.Forms.CheckBox
    Friend WithEvents rb_autofillUserfield_3 As System.Windows.Forms.RadioButton
    Friend WithEvents gb_doublecheck As System.Windows.Forms.GroupBox
    Friend WithEvents clb_doublecheck As System.Windows.Forms.CheckedListBox
    Friend WithEvents _setupGroups As System.Windows.Forms.TabPage
    Friend WithEvents lbl_setupGroups As System.Windows.Forms.Label
    Friend WithEvents tabGroups As System.Windows.Forms.TabControl
    Friend WithEvents _tauschpartnergroup As System.Windows.Forms.TabPage
    Friend WithEvents grdGroupTP As System.Windows.Forms.DataGridView
    Friend WithEvents _palettgroup As System.Windows.Forms.TabPage
    Friend WithEvents btnkillgroup As System.Windows.Forms.Button
    Friend WithEvents btnaddgroup As System.Windows.Forms.Button
    Friend WithEvents grdGroupLT As System.Windows.Forms.DataGridView
    Friend WithEvents btngrouping As System.Windows.Forms.Button
    Friend WithEvents cb_allowmultilt As System.Windows.Forms.CheckBox

    Dim OldGroupValue As String

    Dim TPbindingSource As BindingSource

    Dim LTbindingSource As BindingSource

    Public tmpEinstellungen As clsEinstellungenDB

    Dim NoCheckEvent As Boolean = False

    Private CloseWithOk As Boolean = False


    ''' <summary>
    ''' Declare Auto lets the runtime pick the ANSI or wide entry point of SendMessage. On NT-based
    ''' Windows it picks the wide one, so the message sent must be the wide variant too. lParam is
    ''' passed ByRef so the tree view gets the address of the TVITEM structure and not a copy of its
    ''' fields.
    ''' </summary>
    Declare Auto Function SendMessage Lib "User32.dll" (ByVal hwnd As IntPtr, ByVal msg As Int32, ByVal wParam As IntPtr, ByRef lParam As TVITEM) As Int32

    ''' <summary>
    ''' This bit tells the tree view that the state and state mask members of the TVITEM are filled
    ''' in. Without it the control ignores those members.
    ''' </summary>
    Public Const TVIF_STATE As Int32 = &H8
    ''' <summary>
    ''' Bits 12 to 15 of the item state, where the state image index lives. An index n is written
    ''' as n shifted left by 12. Index 0 shows no state image.
    ''' </summary>
    Public Const TVIS_STATEIMAGEMASK As Int32 = &HF000
    ''' <summary>
    ''' The base value of all tree view messages.
    ''' </summary>
    Public Const TV_FIRST As Int32 = &H1100
    ''' <summary>
    ''' The wide-character form of the set-item message. It pairs with the Auto declaration above.
    ''' </summary>
    Public Const TVM_SETITEM As Int32 = TV_FIRST + 63

    ''' <summary>
    ''' InitializeComponent creates every control declared above. Until it has run those fields are
    ''' Nothing, so no code that touches them may come before it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form still releases its handle and child controls even
        ' if disposing the component container throws.
        Try
            ' components stays Nothing when the designer placed no non-visual components. It is
            ' only disposed on an explicit Dispose call, never from the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
