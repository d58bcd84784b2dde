' Stand-in for the paid PureComponents EntrySet controls, which no registry serves here.
' Only the members that the PCF00 menu's designer sets are here: WinForms controls whose style's
' Font and ForeColor, where set, show on the control.
Imports System.ComponentModel

Namespace PureComponents.EntrySet.Controls

    Public Class ButtonStyle
        Public Property Font As Font
        Public Property ForeColor As Color
    End Class

    Public Class LabelStyle
        Public Property Font As Font
    End Class

    Public Class GroupBoxHeaderStyle
        Public Property BackColor As Color
        Public Property BorderColor As Color
    End Class

    Public Class GroupBoxStyle
        Public Property BorderColor As Color
        Public Property FadeColor As Color
        Public Property Font As Font
        Public Property HeaderStyle As GroupBoxHeaderStyle
    End Class

    Public Class Button
        Inherits System.Windows.Forms.Button
        Implements ISupportInitialize

        Private mStyle As ButtonStyle

        Public Property Description As String

        ''' <summary>
        ''' Of the style, this stub puts on the plain WinForms button only the Font and a non-empty
        ''' ForeColor, and only at the moment Style is set; the real EntrySet button draws itself
        ''' from its style.
        ''' </summary>
        Public Property Style As ButtonStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As ButtonStyle)
                mStyle = value
                If value.Font IsNot Nothing Then Font = value.Font
                If Not value.ForeColor.IsEmpty Then ForeColor = value.ForeColor
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Label
        Inherits System.Windows.Forms.Label
        Implements ISupportInitialize

        Private mStyle As LabelStyle

        Public Property Style As LabelStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As LabelStyle)
                mStyle = value
                If value.Font IsNot Nothing Then Font = value.Font
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupBox
        Inherits System.Windows.Forms.GroupBox

        Private mStyle As GroupBoxStyle

        ''' <summary>
        ''' Only the style's Font shows on this stub's group box; BorderColor, FadeColor and the
        ''' header style are kept but never drawn, unlike the real EntrySet group box.
        ''' </summary>
        Public Property Style As GroupBoxStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As GroupBoxStyle)
                mStyle = value
                If value.Font IsNot Nothing Then Font = value.Font
            End Set
        End Property
    End Class

End Namespace
