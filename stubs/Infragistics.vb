' Stand-in for the paid Infragistics Windows Forms button and appearance types, which no registry
' serves here. Only the members that the L2000Menu designer sets are here: UltraButton is a
' WinForms Button on which its Appearance's image, colours and alignments show.
Namespace Infragistics.Win

    ' Values are chosen so that 1 << (HAlign + 4 * VAlign) is the matching ContentAlignment.
    Public Enum HAlign
        Center = 1
    End Enum

    Public Enum VAlign
        Top = 0
        Bottom = 2
    End Enum

    Public Enum UIElementButtonStyle
        FlatBorderless
    End Enum

    Public Enum DefaultableBoolean
        [False]
    End Enum

    Public Class Appearance
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Image As Object
        Public Property ImageHAlign As HAlign = HAlign.Center
        Public Property ImageVAlign As VAlign = VAlign.Top
        Public Property TextVAlignAsString As String = "Bottom"
    End Class

End Namespace

Namespace Infragistics.Win.Misc

    Public Class UltraButton
        Inherits Button

        Private mAppearance As Infragistics.Win.Appearance
        Private mImageSize As Size = New Size(16, 16)
        Private mButtonStyle As Infragistics.Win.UIElementButtonStyle

        Public Property AutoRepeat As Boolean
        Public Property ImageTransparentColor As Color
        Public Property UseOsThemes As Infragistics.Win.DefaultableBoolean

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                Return mAppearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                mAppearance = value
                ShowAppearance()
            End Set
        End Property

        Public Property ImageSize As Size
            Get
                Return mImageSize
            End Get
            Set(ByVal value As Size)
                mImageSize = value
                ShowAppearance()
            End Set
        End Property

        Public Property ButtonStyle As Infragistics.Win.UIElementButtonStyle
            Get
                Return mButtonStyle
            End Get
            Set(ByVal value As Infragistics.Win.UIElementButtonStyle)
                mButtonStyle = value
                ' FlatBorderless: a flat button with no border.
                FlatStyle = FlatStyle.Flat
                FlatAppearance.BorderSize = 0
            End Set
        End Property

        Private Sub ShowAppearance()
            If mAppearance Is Nothing Then Return
            BackColor = mAppearance.BackColor
            ForeColor = mAppearance.ForeColor
            Dim picture As Image = TryCast(mAppearance.Image, Image)
            If picture IsNot Nothing Then Image = New Bitmap(picture, mImageSize)
            ImageAlign = CType(1 << (mAppearance.ImageHAlign + 4 * mAppearance.ImageVAlign), ContentAlignment)
            Dim textVAlign As Integer = CType([Enum].Parse(GetType(Infragistics.Win.VAlign), mAppearance.TextVAlignAsString), Integer)
            TextAlign = CType(1 << (mAppearance.ImageHAlign + 4 * textVAlign), ContentAlignment)
        End Sub
    End Class

End Namespace
