' STAND-IN: a small working replacement for the Bunifu WinForms controls (Bunifu.Framework.UI),
' which no package registry serves. Only the members that the project's designers and code call
' are here, each doing its work on a standard WinForms control. Not the vendor's code.
Imports System.ComponentModel

Namespace Bunifu.Framework.UI

    ''' <summary>A picture that acts as a button: it clicks, and shows ImageActive while hovered.</summary>
    Public Class BunifuImageButton
        Inherits PictureBox

        Private idleImage As Image
        Public Property ImageActive As Image
        Public Property Zoom As Integer

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            If ImageActive IsNot Nothing Then
                idleImage = Image
                Image = ImageActive
            End If
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            If ImageActive IsNot Nothing AndAlso Image Is ImageActive Then Image = idleImage
            MyBase.OnMouseLeave(e)
        End Sub
    End Class

    ''' <summary>A flat button with idle and hover colours; ButtonText is its caption.</summary>
    Public Class BunifuThinButton2
        Inherits Button

        Public Sub New()
            FlatStyle = FlatStyle.Flat
        End Sub

        Public Property ButtonText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ''' <summary>
        ''' The thickness and corner-radius values are only stored here, so this stub draws square
        ''' flat borders, unlike the library's thin button, which paints rounded borders from them.
        ''' </summary>
        Public Property ActiveBorderThickness As Integer
        Public Property ActiveCornerRadius As Integer
        Public Property ActiveFillColor As Color
        Public Property ActiveForecolor As Color
        Public Property ActiveLineColor As Color
        Public Property IdleBorderThickness As Integer
        Public Property IdleCornerRadius As Integer

        Private idleFill As Color
        Public Property IdleFillColor As Color
            Get
                Return idleFill
            End Get
            Set(value As Color)
                idleFill = value
                BackColor = value
            End Set
        End Property

        Private idleFore As Color
        Public Property IdleForecolor As Color
            Get
                Return idleFore
            End Get
            Set(value As Color)
                idleFore = value
                ForeColor = value
            End Set
        End Property

        Private idleLine As Color
        Public Property IdleLineColor As Color
            Get
                Return idleLine
            End Get
            Set(value As Color)
                idleLine = value
                FlatAppearance.BorderColor = value
            End Set
        End Property

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            BackColor = ActiveFillColor
            ForeColor = ActiveForecolor
            FlatAppearance.BorderColor = ActiveLineColor
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            BackColor = idleFill
            ForeColor = idleFore
            FlatAppearance.BorderColor = idleLine
            MyBase.OnMouseLeave(e)
        End Sub
    End Class

    ''' <summary>A drop-down list of text items, on a ComboBox.</summary>
    Public Class BunifuDropdown
        Inherits UserControl

        Private ReadOnly list As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDownList, .FlatStyle = FlatStyle.Flat}

        Public Sub New()
            Controls.Add(list)
        End Sub

        ''' <summary>
        ''' Stored only. The inner ComboBox keeps square corners, unlike the library's dropdown,
        ''' which rounds them by this value.
        ''' </summary>
        Public Property BorderRadius As Integer
        Public Property DisabledColor As Color
        Public Property onHoverColor As Color

        Public Property NomalColor As Color
            Get
                Return list.BackColor
            End Get
            Set(value As Color)
                list.BackColor = value
            End Set
        End Property

        Public Property selectedIndex As Integer
            Get
                Return list.SelectedIndex
            End Get
            Set(value As Integer)
                list.SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property selectedValue As Object
            Get
                Return list.SelectedItem
            End Get
        End Property

        Public Sub AddItem(item As String)
            list.Items.Add(item)
        End Sub

        Public Sub Clear()
            list.Items.Clear()
        End Sub
    End Class

    ''' <summary>Lets the user drag the target control's form by the target control.</summary>
    Public Class BunifuDragControl
        Inherits Component

        Private target As Control
        Private grab As Point
        Private dragging As Boolean

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Fixed As Boolean
        Public Property Horizontal As Boolean = True
        Public Property Vertical As Boolean = True

        Public Property TargetControl As Control
            Get
                Return target
            End Get
            Set(value As Control)
                If target IsNot Nothing Then
                    RemoveHandler target.MouseDown, AddressOf Target_MouseDown
                    RemoveHandler target.MouseMove, AddressOf Target_MouseMove
                    RemoveHandler target.MouseUp, AddressOf Target_MouseUp
                End If
                target = value
                If target IsNot Nothing Then
                    AddHandler target.MouseDown, AddressOf Target_MouseDown
                    AddHandler target.MouseMove, AddressOf Target_MouseMove
                    AddHandler target.MouseUp, AddressOf Target_MouseUp
                End If
            End Set
        End Property

        Private Sub Target_MouseDown(sender As Object, e As MouseEventArgs)
            If e.Button <> MouseButtons.Left Then Return
            dragging = True
            grab = Control.MousePosition
        End Sub

        Private Sub Target_MouseMove(sender As Object, e As MouseEventArgs)
            If Not dragging Then Return
            Dim form = target.FindForm()
            If form Is Nothing Then Return
            Dim now = Control.MousePosition
            form.Location = New Point(form.Left + If(Horizontal, now.X - grab.X, 0), form.Top + If(Vertical, now.Y - grab.Y, 0))
            grab = now
        End Sub

        Private Sub Target_MouseUp(sender As Object, e As MouseEventArgs)
            dragging = False
        End Sub
    End Class

End Namespace
