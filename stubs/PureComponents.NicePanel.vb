' Stand-in for the paid PureComponents NicePanel control, which no registry serves here.
' Only the members that the PCF00 menu's designer sets are here: a panel with the container
' style's colours and font, and HeaderText shown in a header strip at its top.
Namespace PureComponents.NicePanel

    Public Enum BorderStyle
        FlatThick
    End Enum

    Public Enum CaptionAlign
        Left
    End Enum

    Public Enum FillStyle
        Horizontal
        Vertical
    End Enum

    Public Enum Shape
        RoundCorner
    End Enum

    Public Enum PanelHeaderSize
        Normal
        Large
    End Enum

    Public Enum ImageClipArt
        None
        Security
    End Enum

    Public Enum ContainerImageSize
        Original
    End Enum

    Public Class HeaderImage
        Public Property ClipArt As ImageClipArt
        Public Property Image As Image
    End Class

    Public Class ContainerImage
        Public Property Alignment As ContentAlignment
        Public Property ClipArt As ImageClipArt
        Public Property Image As Image
        Public Property Size As ContainerImageSize
        Public Property Transparency As Integer
    End Class

    Public Class ContainerStyle
        Public Property BackColor As Color
        Public Property BaseColor As Color
        Public Property BorderColor As Color
        Public Property BorderStyle As BorderStyle
        Public Property CaptionAlign As CaptionAlign
        Public Property FadeColor As Color
        Public Property FillStyle As FillStyle
        Public Property FlashItemBackColor As Color
        Public Property FocusItemBackColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property Shape As Shape
    End Class

    Public Class PanelHeaderStyle
        Public Property BackColor As Color
        Public Property ButtonColor As Color
        Public Property FadeColor As Color
        Public Property FillStyle As FillStyle
        Public Property FlashBackColor As Color
        Public Property FlashFadeColor As Color
        Public Property FlashForeColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property Size As PanelHeaderSize
    End Class

    Public Class PanelStyle
        Public Property ContainerStyle As ContainerStyle
        Public Property FooterStyle As PanelHeaderStyle
        Public Property HeaderStyle As PanelHeaderStyle
    End Class

    Public Class NicePanel
        Inherits Panel

        Private mHeaderText As String = ""
        Private mStyle As PanelStyle

        ''' <summary>
        ''' These properties are only stored here, so this stub shows no collapse or context-menu
        ''' button, footer, header or container image, and no resizing, all of which the real
        ''' NicePanel offers.
        ''' </summary>
        Public Property CollapseButton As Boolean
        Public Property ContainerImage As ContainerImage
        Public Property ContextMenuButton As Boolean
        Public Property FooterImage As HeaderImage
        Public Property FooterText As String
        Public Property FooterVisible As Boolean
        Public Property HeaderImage As HeaderImage
        Public Property IsExpanded As Boolean
        Public Property OriginalFooterVisible As Boolean
        Public Property OriginalHeight As Integer
        Public Property Resizable As Boolean

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property HeaderText As String
            Get
                Return mHeaderText
            End Get
            Set(ByVal value As String)
                mHeaderText = value
                Invalidate()
            End Set
        End Property

        Public Property Style As PanelStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As PanelStyle)
                mStyle = value
                Dim container As ContainerStyle = value.ContainerStyle
                If container IsNot Nothing Then
                    If container.Font IsNot Nothing Then Font = container.Font
                    If Not container.ForeColor.IsEmpty Then ForeColor = container.ForeColor
                End If
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' This stub paints a solid body and a header strip one font height plus 10 pixels tall (a
        ''' 13-pixel font gives a 23-pixel strip), with no fades, fill styles, round corners,
        ''' borders or footer as in the real NicePanel.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim header As PanelHeaderStyle = Nothing
            If mStyle IsNot Nothing Then
                header = mStyle.HeaderStyle
                If mStyle.ContainerStyle IsNot Nothing Then
                    Using body As New SolidBrush(mStyle.ContainerStyle.BackColor)
                        e.Graphics.FillRectangle(body, ClientRectangle)
                    End Using
                End If
            End If
            Dim headerFont As Font = Font
            Dim headerBack As Color = SystemColors.ActiveCaption
            Dim headerFore As Color = SystemColors.ActiveCaptionText
            If header IsNot Nothing Then
                If header.Font IsNot Nothing Then headerFont = header.Font
                headerBack = header.BackColor
                headerFore = header.ForeColor
            End If
            Dim strip As New Rectangle(0, 0, Width, headerFont.Height + 10)
            Using back As New SolidBrush(headerBack)
                e.Graphics.FillRectangle(back, strip)
            End Using
            TextRenderer.DrawText(e.Graphics, mHeaderText, headerFont, strip, headerFore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

End Namespace
