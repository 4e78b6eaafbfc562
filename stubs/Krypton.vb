' Stand-in for the ComponentFactory Krypton Toolkit, a Windows Forms control library that no
' package registry serves. Only the members the program calls, built on the plain Windows Forms
' controls so that the windows show and click; the palette and style settings are kept, not drawn.
Namespace ComponentFactory.Krypton.Toolkit

    Public Enum PaletteModeManager
        [Default]
    End Enum

    Public Enum PaletteMode
        [Default]
    End Enum

    Public Enum PaletteBackStyle
        PanelAlternate
    End Enum

    Public Enum LabelStyle
        [Default]
    End Enum

    Public Class KryptonForm
        Inherits Form
    End Class

    Public Class KryptonManager
        Inherits Component

        Public Property GlobalPaletteMode As PaletteModeManager

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    Public Class KryptonPanel
        Inherits Panel
        Implements ISupportInitialize

        Public Property PanelBackStyle As PaletteBackStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' The text and image of a label or button; Text and Image are the owner's own.
    ''' </summary>
    Public Class ContentValues
        Private ReadOnly owner As Control

        Public Property ExtraText As String

        Public Sub New(ByVal owner As Control)
            Me.owner = owner
        End Sub

        Public Property Text As String
            Get
                Return owner.Text
            End Get
            Set(ByVal value As String)
                owner.Text = value
            End Set
        End Property

        Public Property Image As Image
            Get
                If TypeOf owner Is Label Then Return DirectCast(owner, Label).Image
                Return DirectCast(owner, ButtonBase).Image
            End Get
            Set(ByVal value As Image)
                If TypeOf owner Is Label Then
                    DirectCast(owner, Label).Image = value
                Else
                    DirectCast(owner, ButtonBase).Image = value
                End If
            End Set
        End Property
    End Class

    Public Class KryptonLabel
        Inherits Label

        Public Property LabelStyle As LabelStyle
        Public ReadOnly Property Values As ContentValues

        Public Sub New()
            Values = New ContentValues(Me)
        End Sub
    End Class

    ''' <summary>
    ''' A label that raises LinkClicked after Click.
    ''' </summary>
    Public Class KryptonLinkLabel
        Inherits KryptonLabel

        Public Event LinkClicked As EventHandler

        Public Sub New()
            ForeColor = Color.Blue
            Cursor = Cursors.Hand
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent LinkClicked(Me, e)
        End Sub
    End Class

    Public Class KryptonButton
        Inherits Button

        Public ReadOnly Property Values As ContentValues

        Public Sub New()
            Values = New ContentValues(Me)
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub
    End Class

    Public Class KryptonTextBox
        Inherits TextBox
    End Class

    Public Class KryptonListBox
        Inherits ListBox

        Public Property PaletteMode As PaletteMode
    End Class

    ''' <summary>
    ''' The heading, description and image of one header bar of a KryptonHeaderGroup.
    ''' </summary>
    Public Class HeaderValues
        Inherits ContentValues

        Public Property Description As String

        Public Sub New(ByVal bar As Label)
            MyBase.New(bar)
        End Sub

        Public Property Heading As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A group with a primary header bar on top, a secondary one at the bottom and its Panel
    ''' between them.
    ''' </summary>
    Public Class KryptonHeaderGroup
        Inherits KryptonPanel

        Public ReadOnly Property Panel As New KryptonPanel With {.Dock = DockStyle.Fill}
        Public ReadOnly Property ValuesPrimary As HeaderValues
        Public ReadOnly Property ValuesSecondary As HeaderValues

        Public Sub New()
            Dim primary As New Label With {.Dock = DockStyle.Top, .Height = 24, .ImageAlign = ContentAlignment.MiddleLeft, .TextAlign = ContentAlignment.MiddleCenter}
            Dim secondary As New Label With {.Dock = DockStyle.Bottom, .Height = 20}
            ValuesPrimary = New HeaderValues(primary)
            ValuesSecondary = New HeaderValues(secondary)
            Controls.Add(Panel)
            Controls.Add(primary)
            Controls.Add(secondary)
        End Sub

        ''' <summary>
        ''' The designer sizes the group while its layout is suspended, so the bars are laid out
        ''' once the group is shown.
        ''' </summary>
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            PerformLayout()
        End Sub
    End Class

    Public Class KryptonMessageBox
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

End Namespace
