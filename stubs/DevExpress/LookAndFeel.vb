' Stand-in for the DevExpress WinForms suite: look-and-feel and skin settings, stored by name.
Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Public Class UserLookAndFeel
        Private Shared oDefault As New UserLookAndFeel

        Public Shared ReadOnly Property [Default] As UserLookAndFeel
            Get
                Return oDefault
            End Get
        End Property

        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
        Public Property SkinName As String = ""

        Public Sub SetStyle3D()
            Style = LookAndFeelStyle.Style3D
        End Sub

        Public Sub SetFlatStyle()
            Style = LookAndFeelStyle.Flat
        End Sub

        Public Sub SetUltraFlatStyle()
            Style = LookAndFeelStyle.UltraFlat
        End Sub
    End Class
End Namespace

Namespace DevExpress.Skins
    Public Class SkinContainer
        Public Sub New(ByVal strSkinName As String)
            SkinName = strSkinName
        End Sub

        Public ReadOnly Property SkinName As String
    End Class

    Public Class SkinManager
        Private Shared oDefault As New SkinManager

        Public Shared ReadOnly Property [Default] As SkinManager
            Get
                Return oDefault
            End Get
        End Property

        Public ReadOnly Property Skins As New List(Of SkinContainer)
        Public ReadOnly Property Assemblies As New List(Of System.Reflection.Assembly)

        Public Sub RegisterAssembly(ByVal asm As System.Reflection.Assembly)
            If Not Assemblies.Contains(asm) Then Assemblies.Add(asm)
        End Sub
    End Class
End Namespace

Namespace DevExpress.UserSkins
    Public Class BonusSkins
        Public Shared Property Registered As Boolean

        ''' <summary>
        ''' Register only sets the flag and adds nothing to SkinManager.Default.Skins, which stays
        ''' empty. In the suite, this call makes the bonus skins usable by name.
        ''' </summary>
        Public Shared Sub Register()
            Registered = True
        End Sub
    End Class

    Public Class BNSKIN
    End Class
End Namespace
