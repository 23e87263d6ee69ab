' Declares the designer half of the settings form: the Dispose override, the child controls it
' holds, a private settings field and a native entry point for changing a window's visual theme.
' The controls are declared WithEvents so handler methods in this partial class can attach to them
' through Handles clauses. Disposal releases the designer's component container before the base
' form releases its own resources.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAppSetts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose, where disposing is
            ' True. The step is skipped during finalization or if no container was ever assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new control to one moves Handles-bound
    ''' handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents CB_ShowGrid As System.Windows.Forms.CheckBox
    Friend WithEvents CB_ShowMargin As System.Windows.Forms.CheckBox
    Friend WithEvents CB_ShowZeros As System.Windows.Forms.CheckBox
    Friend WithEvents CB_AntiAlias As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents GB1_Page7 As System.Windows.Forms.GroupBox
    Friend WithEvents CB_AutoCopyMouseSel As System.Windows.Forms.CheckBox
    Friend WithEvents CB_CTRLPressed As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents GB1_Page8 As System.Windows.Forms.GroupBox
    Friend WithEvents CB_ShowHeader As System.Windows.Forms.CheckBox
    Friend WithEvents CB_ShowFooter As System.Windows.Forms.CheckBox
    Friend WithEvents GB2_Page8 As System.Windows.Forms.GroupBox
    Friend WithEvents TB_Header2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Header1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LNK_RestoreDefault2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LNK_RestoreDefault1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Divider3 As Divider
    Friend WithEvents LNK_DesktopShortcut As System.Windows.Forms.LinkLabel
    Friend WithEvents NTC1 As NotificationBox.NotificationBox
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents LBL_LJD As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the other CB_ fields, this one is a ComboBox, not a CheckBox.
    ''' </summary>
    Friend WithEvents CB_Delimiter As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents CB_LosesFocus As System.Windows.Forms.CheckBox
    Friend WithEvents GB5_Page2 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_AllOpenedFiles As System.Windows.Forms.RadioButton
    Friend WithEvents RB_CurrentFile As System.Windows.Forms.RadioButton
    Friend WithEvents GB5_Page1 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LBL_Minutes As System.Windows.Forms.Label
    Friend WithEvents LBL_TimeInterval As System.Windows.Forms.Label
    Friend WithEvents CB_EnableAutosave As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel

    ''' <summary>
    ''' This field is not WithEvents, so no Handles clause can bind to it.
    ''' </summary>
    Private MySettings As ApplicationSettings

    ''' <summary>
    ''' Unicode together with LPWStr marshaling passes both names as UTF-16 string pointers. The
    ''' Integer result is an HRESULT, where zero means success.
    ''' </summary>
    Public Declare Unicode Function SetWindowTheme Lib "uxtheme" (ByVal hWnd As IntPtr, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal textSubAppName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal textSubIdList As String) As Integer

End Class
