' Gives the sidebar form its custom look. The tab background property pushes one color onto the
' form, its tab control and every tab page. Owner-drawn check boxes are set up by attaching Paint
' handlers to the check boxes of several settings panels and to seven named category boxes. Both
' paint handlers erase the control with the form's back color, then draw a tick, a square frame
' and the caption, and the special handler differs only in its checked caption color.
' AddCBXXPainHandler hooks only check boxes that already exist when it runs, and each call adds
' another handler.
#Region "Namespaces"
Imports System.Drawing.Text
Imports System.Security.Permissions
Imports System.Management
Imports System.Media
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports Microsoft.Win32
Imports Microsoft
Imports System.Net.NetworkInformation
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Math
Imports System.ServiceProcess
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices
#End Region
Namespace W8_Sidebar
Partial Public Class W8_Main_Info
    Inherits System.Windows.Forms.Form

#Region "Menu.vb Code"

#End Region

#Region "1-All Embedded Variables"
    ''' <summary>
    ''' Shared members, so every instance of the form sees the same text boxes and strings.
    ''' </summary>
    Public Shared myprobTxTbox As New TextBox
    Public Shared errorTxTbox As New TextBox
    Public Shared NetABTAV As String = ""
    Public Shared ABTchlg As String = ""
    ''' <summary>
    ''' Setting the color recolors the form, then each tab page, and invalidates them so they
    ''' repaint at once. The backing field is written last, so if recoloring throws, the getter
    ''' still returns the previous color.
    ''' </summary>
    Public Property mTabsBackColor() As Color
        Get
            Return _mtbBackColor
        End Get
        Set(ByVal value As Color)
            Me.BackColor = value
            Dim tpgTabPage As TabPage
            ' Only pages in TabMainInfo at the moment of setting are recolored, so pages added
            ' later keep their own color.
            For Each tpgTabPage In Me.TabMainInfo.TabPages
                tpgTabPage.BackColor = value
                tpgTabPage.Invalidate()
            Next
            Me.TabMainInfo.Invalidate()
            Me.Invalidate()
            _mtbBackColor = value
        End Set
    End Property
    'Paint Sub for all cbox excluding <CBxKindOf1 & <StartMin> groupbox
    Private Sub AddCBXXPainHandler()
        ' Controls holds only a panel's direct children, so check boxes nested inside another
        ' container within these panels are not hooked.
        For Each thisCBX As CheckBox In PanelAutoSHTD.Controls.OfType(Of CheckBox)
            AddHandler thisCBX.Paint, AddressOf CBoxx_Paint
        Next
        For Each thisCBX As CheckBox In PanelStartWith.Controls.OfType(Of CheckBox)
            AddHandler thisCBX.Paint, AddressOf CBoxx_Paint
        Next
        'Settings Of Visible Panels
        For Each thisCBX As CheckBox In PanelSettingsOfVisiblePanels.Controls.OfType(Of CheckBox)
            AddHandler thisCBX.Paint, AddressOf CBoxx_Paint
        Next
        For Each thisCBX As CheckBox In PanelSetMiscellaneous.Controls.OfType(Of CheckBox)
            AddHandler thisCBX.Paint, AddressOf CBoxx_Paint
        Next

        For Each thisCBX As CheckBox In PanelSettFunctionality.Controls.OfType(Of CheckBox)
            AddHandler thisCBX.Paint, AddressOf CBoxx_Paint
        Next
        'For All DownTimeShut Down Panel
        For Each xcbx As CheckBox In PanelSettShDownAll.Controls.OfType(Of CheckBox)
            AddHandler xcbx.Paint, AddressOf CBoxx_Paint
        Next
        'To change portDTP in Remove Screen
        For Each xcbx As CheckBox In PanelRemCBxKindOf.Controls.OfType(Of CheckBox)
            AddHandler xcbx.Paint, AddressOf CBoxx_Paint
        Next
        For Each xcbx As CheckBox In PanelREMPortDTPs.Controls.OfType(Of CheckBox)
            AddHandler xcbx.Paint, AddressOf CBoxx_Paint
        Next
        For Each thisCBX As CheckBox In PanelSetTskWeekky.Controls.OfType(Of CheckBox)
            AddHandler thisCBX.Paint, AddressOf CBoxx_Paint
        Next
        For Each thisCBX As CheckBox In PanelSetTskMonthly.Controls.OfType(Of CheckBox)
            AddHandler thisCBX.Paint, AddressOf CBoxx_Paint
        Next
        AddHandler CbxShowTraffic.Paint, AddressOf CBoxx_Paint
        ' The seven category boxes get the special painter only if all seven were collected. The
        ' list is cleared afterwards because it serves only as a temporary vehicle for this
        ' hookup.
        If (FillXcbxList) Then
            For Each xcbx As CheckBox In _xcbxList
                AddHandler xcbx.Paint, AddressOf SpecialCBoxx_Paint
            Next
            _xcbxList.Clear()
        End If
    End Sub
    ' ----------------------------------------------------------------------------------------- ---------------------------------------------
    ' ----------------------------------------------------------------------------------------- ---------------------------------------------
    Private Function FillXcbxList() As Boolean
        ' Clearing first lets the count check below compare against exactly seven on every call.
        _xcbxList.Clear()
        Try
            _xcbxList.Add(Me.chkHardware)
            _xcbxList.Add(Me.chkDataStorage)
            _xcbxList.Add(Me.chkMemory)
            _xcbxList.Add(Me.chkNetwork)
            _xcbxList.Add(Me.chkSystemInfo)
            _xcbxList.Add(Me.chkUserAccount)
            _xcbxList.Add(Me.chkDeveloper)
        Catch ex As Exception
        End Try
        ' An exception while adding leaves the count below seven, so the function reports False
        ' and none of the category boxes are hooked.
        If (_xcbxList.Count = 7) Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "2-Splash Sub Screen General Sub"
    '----------------------------------------------------------------------------------------- ----------------------------------------------- 
    Private Sub CBoxx_Paint(ByVal sender As Object, ByVal pevent As System.Windows.Forms.PaintEventArgs)
        ' The cast fails for any sender that is not a CheckBox, which holds because the handler is
        ' attached only to check boxes.
        Dim cbox As CheckBox = CType(sender, CheckBox)
        ' The brush uses the form's current BackColor, so after mTabsBackColor changes, the next
        ' repaint of each box follows the new color.
        Dim sb As New SolidBrush(Me.BackColor)
        ' Wingdings character 252 serves as the check mark, drawn bold at the form's font size.
        Dim wf As New Font("Wingdings", Me.Font.Size, FontStyle.Bold)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        ' The caption height becomes the side of the square box and the x offset of the caption.
        ' For example, a measured height of 15.6 rounds to 16, giving a frame from 0 to 15 and a
        ' tick box starting at y = 16 \ 10 = 1.
        Dim length As Integer = CInt(pevent.Graphics.MeasureString(cbox.Text, cbox.Font, Me.Width).Height)
        ' The fill uses the form's size, which exceeds the check box, so clipping makes it cover
        ' the whole control and hide the default rendering.
        pevent.Graphics.FillRectangle(sb, 0, 0, Me.Width, Me.Height)
        ' There are four states: enabled and checked draws a red tick with white text, enabled and
        ' unchecked draws silver text, disabled and checked draws a gray tick with gray text, and
        ' disabled and unchecked draws gray text only.
        If cbox.Checked And cbox.Enabled Then
            pevent.Graphics.DrawString(Chr(252), wf, Brushes.Red, New Rectangle(0, length \ 10, length, length), sf)
            pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, length - 1, length - 1))
            pevent.Graphics.DrawString(cbox.Text, cbox.Font, Brushes.White, length, 0)
        Else
            If (cbox.Enabled) Then
                pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, length - 1, length - 1))
                pevent.Graphics.DrawString(cbox.Text, cbox.Font, Brushes.Silver, length, 0)
            ElseIf cbox.Checked And Not cbox.Enabled Then
                pevent.Graphics.DrawString(Chr(252), wf, Brushes.Gray, New Rectangle(0, length \ 10, length, length), sf)
                pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, length - 1, length - 1))
                pevent.Graphics.DrawString(cbox.Text, cbox.Font, Brushes.Gray, length, 0)
            Else
                pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, length - 1, length - 1))
                pevent.Graphics.DrawString(cbox.Text, cbox.Font, Brushes.Gray, length, 0)
            End If
        End If
        ' The font and brush are created on every paint and released here.
        wf.Dispose()
        sb.Dispose()
    End Sub
    ''' <summary>
    ''' Identical to CBoxx_Paint except that an enabled, checked caption is drawn in DeepSkyBlue
    ''' instead of white.
    ''' </summary>
    Private Sub SpecialCBoxx_Paint(ByVal sender As Object, ByVal pevent As System.Windows.Forms.PaintEventArgs)
        Dim cbox As CheckBox = CType(sender, CheckBox)
        Dim sb As New SolidBrush(Me.BackColor)
        Dim wf As New Font("Wingdings", Me.Font.Size, FontStyle.Bold)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        Dim length As Integer = CInt(pevent.Graphics.MeasureString(cbox.Text, cbox.Font, Me.Width).Height)
        pevent.Graphics.FillRectangle(sb, 0, 0, Me.Width, Me.Height)
        If cbox.Checked And cbox.Enabled Then
            pevent.Graphics.DrawString(Chr(252), wf, Brushes.Red, New Rectangle(0, length \ 10, length, length), sf)
            pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, length - 1, length - 1))
            pevent.Graphics.DrawString(cbox.Text, cbox.Font, Brushes.DeepSkyBlue, length, 0)
        Else
            If (cbox.Enabled) Then
                pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, length - 1, length - 1))
                pevent.Graphics.DrawString(cbox.Text, cbox.Font, Brushes.Silver, length, 0)
            ElseIf cbox.Checked And Not cbox.Enabled Then
                pevent.Graphics.DrawString(Chr(252), wf, Brushes.Gray, New Rectangle(0, length \ 10, length, length), sf)
                pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, length - 1, length - 1))
                pevent.Graphics.DrawString(cbox.Text, cbox.Font, Brushes.Gray, length, 0)
            Else
                pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, length - 1, length - 1))
                pevent.Graphics.DrawString(cbox.Text, cbox.Font, Brushes.Gray, length, 0)
            End If
        End If
        wf.Dispose()
        sb.Dispose()
    End Sub

#End Region

#Region "3=Specialized Color"
    ''' <summary>
    ''' Unlike mTabsBackColor, setting this only stores the value and triggers no repaint.
    ''' </summary>
    Public Property SettingsPanelsLowerLineColor() As Color
        Get
            Return __settingsPanelsLowerLineColor
        End Get
        Set(ByVal value As Color)
            __settingsPanelsLowerLineColor = value
        End Set
    End Property

#End Region

End Class
End Namespace
