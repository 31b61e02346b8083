''' <summary>
''' Colour picker of the settings dialog (Color_1 … Color_12 of FormSoftwareConfig): a drop-down
''' list of colours drawn as a swatch with the colour's name. SelectedColor is the colour picked;
''' a colour that is not in the list (one read back from App_SoftSetting) is added to it.
''' </summary>
Public Class mkc_ColorCombobox
    Inherits ComboBox

    ''' <summary>
    ''' Which colours the list offers. KnownColor lists the named colours, without the system ones.
    ''' </summary>
    Public Enum ColorEnum
        KnownColor
    End Enum

    ''' <summary>
    ''' How the item under the focus is marked. IDE draws the dotted focus frame round it.
    ''' </summary>
    Public Enum FocusStyleEnum
        IDE
    End Enum

    Private m_ColorType As ColorEnum
    Private m_FocusStyle As FocusStyleEnum

    Public Sub New()
        Me.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed
        Me.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ColorType = ColorEnum.KnownColor
    End Sub

    ''' <summary>
    ''' Setting it fills the list again, so the selection is cleared.
    ''' </summary>
    Public Property ColorType() As ColorEnum
        Get
            Return m_ColorType
        End Get
        Set(ByVal value As ColorEnum)
            m_ColorType = value
            Me.Items.Clear()
            For Each k As KnownColor In [Enum].GetValues(GetType(KnownColor))
                Dim c As Color = Color.FromKnownColor(k)
                If Not c.IsSystemColor Then
                    Me.Items.Add(c)
                End If
            Next
        End Set
    End Property

    Public Property FocusStyle() As FocusStyleEnum
        Get
            Return m_FocusStyle
        End Get
        Set(ByVal value As FocusStyleEnum)
            m_FocusStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Color.Empty when nothing is selected. Setting it selects the first item with the same ARGB
    ''' value (so FromWin32(RGB(Red)) selects Red); Color.Empty clears the selection.
    ''' </summary>
    Public Property SelectedColor() As Color
        Get
            If Me.SelectedIndex < 0 Then
                Return Color.Empty
            End If
            Return CType(Me.SelectedItem, Color)
        End Get
        Set(ByVal value As Color)
            If value.IsEmpty Then
                Me.SelectedIndex = -1
                Exit Property
            End If
            For i As Integer = 0 To Me.Items.Count - 1
                If CType(Me.Items(i), Color).ToArgb = value.ToArgb Then
                    Me.SelectedIndex = i
                    Exit Property
                End If
            Next
            Me.SelectedIndex = Me.Items.Add(value)
        End Set
    End Property

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        e.DrawBackground()
        If e.Index >= 0 Then
            Dim c As Color = CType(Me.Items(e.Index), Color)
            Dim swatch As New Rectangle(e.Bounds.X + 2, e.Bounds.Y + 2, 22, e.Bounds.Height - 5)
            Using b As New SolidBrush(c)
                e.Graphics.FillRectangle(b, swatch)
            End Using
            e.Graphics.DrawRectangle(Pens.Black, swatch)
            Using t As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(c.Name, e.Font, t, swatch.Right + 4, e.Bounds.Y + 1)
            End Using
        End If
        If m_FocusStyle = FocusStyleEnum.IDE Then
            e.DrawFocusRectangle()
        End If
        MyBase.OnDrawItem(e)
    End Sub

End Class
