Option Compare Text

#Region "imports"

Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

#End Region

#Region "ReadOnlyComboProvider Class"

''' <summary>
''' This class implements a IExtenderProvider which will provide a ReadOnly property to all
''' ComboBox controls
''' </summary>
<ProvideProperty("ReadOnly", GetType(Control)), _
ProvideProperty("OrigDropDownStyle", GetType(Control)), _
DesignerCategory("Code"), _
ToolboxBitmap(GetType(TextBox))> _
Public Class ReadOnlyComboProvider
    Inherits Component
    Implements IExtenderProvider

#Region "Member"

    ''' <summary>
    ''' Store the settings for the controls
    ''' </summary>
    ''' <remarks></remarks>
    Friend htProvidedProperties As New Hashtable

#End Region

#Region "CanExtend"

    ''' <summary>
    ''' Return whether the extender can extend a specified object
    ''' </summary>
    ''' <param name="Extendee">The object to extend</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function CanExtend(ByVal extendee As Object) As Boolean Implements IExtenderProvider.CanExtend

        ' Only ComboBox controls get the ReadOnly and OrigDropDownStyle properties. The setters
        ' cast to ComboBox and would throw for other controls.
        If TypeOf extendee Is ComboBox Then
            Return True
        End If
        Return False

    End Function

#End Region

#Region "SetReadOnly/GetReadOnly"

    ''' <summary>
    ''' Set the value of the ReadOnly flag for the specified object
    ''' </summary>
    ''' <param name="ctrl"></param>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    <Category("Read Only Combobox Provider")> _
    Public Sub SetReadOnly(ByVal ctrl As Control, ByVal value As Boolean)

        Dim Control As ComboBox = CType(ctrl, ComboBox)

        If value Then
            ' Simple style has no drop-down button, and KeyPressHandler then rejects typed
            ' characters.
            Control.DropDownStyle = ComboBoxStyle.Simple
        Else
            ' This restores the style stored by SetOrigDropDownStyle, or DropDown if none was
            ' stored. The style in use before ReadOnly was turned on is not recorded, so
            ' OrigDropDownStyle must be set before ReadOnly is cleared.
            Control.DropDownStyle = GetControlFromHashtable(ctrl).OrigComboBoxStyle
        End If

        ' The first call for a control also registers it and attaches its KeyPress handler.
        GetControlFromHashtable(ctrl).IsReadOnly = value

    End Sub

    ''' <summary>
    ''' Get the value of the ReadOnly flag for the specified object
    ''' </summary>
    ''' <param name="Ctrl">Control</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    <Category("Read Only Combobox Provider")> _
    Public Function GetReadOnly(ByVal ctrl As Control) As Boolean

        ' Even a read registers an unseen control and attaches the KeyPress handler.
        Return GetControlFromHashtable(ctrl).IsReadOnly

    End Function

#End Region

#Region "SetOrigDropDownStyle/GetOrigDropDownStyle"

    ''' <summary>
    ''' Set the value of the OrigDropDownStyle flag for the specified object
    ''' </summary>
    ''' <param name="ctrl">Control</param>
    ''' <param name="value">ComboBoxStyle</param>
    ''' <remarks></remarks>
    <Category("Read Only Combobox Provider")> _
    Public Sub SetOrigDropDownStyle(ByVal ctrl As Control, ByVal value As ComboBoxStyle)
        GetControlFromHashtable(ctrl).OrigComboBoxStyle = value
    End Sub

    ''' <summary>
    ''' Get the value of the OrigDropDownStyle flag for the specified object
    ''' </summary>
    ''' <param name="Ctrl">Control</param>
    ''' <returns>ComboBoxStyle</returns>
    ''' <remarks></remarks>
    <Category("Read Only Combobox Provider")> _
    Public Function GetOrigDropDownStyle(ByVal ctrl As Control) As ComboBoxStyle
        Return GetControlFromHashtable(ctrl).OrigComboBoxStyle
    End Function

#End Region

#Region "GetControlFromHashtable"

    ''' <summary>
    ''' Helper Function to track the properties for each control
    ''' </summary>
    ''' <param name="ctrl">Control</param>
    ''' <returns>ComboBoxProperties</returns>
    ''' <remarks></remarks>
    Private Function GetControlFromHashtable(ByVal ctrl As Control) As ComboBoxProperties

        ' If propery already exists, return it
        If htProvidedProperties.Contains(ctrl) Then
            ' The Contains check keeps one entry and one KeyPress subscription per control,
            ' however often its properties are read or set.
            Return CType(htProvidedProperties(ctrl), ComboBoxProperties)
        End If

        ' Create a new one and initialize it
        Dim cbp As New ComboBoxProperties

        ' Add a the KeyPress event handler
        AddHandler ctrl.KeyPress, AddressOf KeyPressHandler

        ' Entries are keyed by control instance and stay for the life of this provider.
        htProvidedProperties.Add(ctrl, cbp)
        Return cbp

    End Function

#End Region

#Region "KeyPressHandler"

    ''' <summary>
    ''' Reject the keystrokes when ReadOnly is True
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub KeyPressHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim cb As ComboBox = CType(sender, ComboBox)

        If GetControlFromHashtable(cb).IsReadOnly = True Then
            ' Marking the key as handled discards the character, so typing does not change the
            ' text while ReadOnly is on.
            e.Handled = True
        Else
            e.Handled = False
        End If

    End Sub

#End Region

#Region "ComboBoxProperties Class"

    ''' <summary>
    ''' Internal Class to associate the properties and control information to each Control
    ''' </summary>
    ''' <remarks></remarks>
    Private Class ComboBoxProperties

        Public IsReadOnly As Boolean = False
        ''' <summary>
        ''' DropDown matches the ComboBox default style, so clearing ReadOnly without a stored style
        ''' gives a normal editable combo.
        ''' </summary>
        Public OrigComboBoxStyle As ComboBoxStyle = ComboBoxStyle.DropDown

    End Class

#End Region

End Class

#End Region
