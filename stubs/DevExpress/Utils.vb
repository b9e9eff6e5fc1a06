' Stand-in for the DevExpress WinForms suite: appearance settings applied to the owner control.
Namespace DevExpress.Utils
    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Class AppearanceOptions
        ''' <summary>
        ''' Nothing reads these flags and the setters below never set them. The suite turns on
        ''' UseBackColor, UseForeColor or UseFont when the matching value is assigned.
        ''' </summary>
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment = HorzAlignment.Default
        Public Property WordWrap As WordWrap = WordWrap.Default
    End Class

    Public Class AppearanceObject
        Private ReadOnly oOwner As Control
        Private cBackColor As Color = Color.Empty
        Private cForeColor As Color = Color.Empty
        Private oFont As Font = Nothing

        Public ReadOnly Property Options As New AppearanceOptions
        ''' <summary>
        ''' TextOptions, BorderColor and GradientMode are only stored and change no drawing.
        ''' </summary>
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property BorderColor As Color = Color.Empty
        Public Property GradientMode As System.Drawing.Drawing2D.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal

        Public Sub New()
        End Sub

        Public Sub New(ByVal owner As Control)
            oOwner = owner
        End Sub

        Public Property BackColor As Color
            Get
                Return cBackColor
            End Get
            Set(ByVal value As Color)
                cBackColor = value
                If oOwner IsNot Nothing Then
                    Try
                        oOwner.BackColor = value
                    Catch
                    End Try
                End If
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return cForeColor
            End Get
            Set(ByVal value As Color)
                cForeColor = value
                If oOwner IsNot Nothing Then oOwner.ForeColor = value
            End Set
        End Property

        Public Property Font As Font
            Get
                If oFont Is Nothing AndAlso oOwner IsNot Nothing Then Return oOwner.Font
                Return oFont
            End Get
            Set(ByVal value As Font)
                oFont = value
                If oOwner IsNot Nothing Then oOwner.Font = value
            End Set
        End Property
    End Class
End Namespace
