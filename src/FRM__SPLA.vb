''' <summary>
''' Sets up a splash form when it loads: it picks an icon and a background picture from oApp's image
''' folder, and fills the labels from settings read under the profile's ActKey key. oApp and
''' strVersion must be set before the form loads, because Load reads both. The outer Try swallows
''' any later failure, so the form still shows with whatever was set before the error.
''' </summary>
Public Class FRM__SPLA
    Public oApp As CLE__APP = Nothing
    ''' <summary>
    ''' Shown in lbVersion exactly as given; the empty default leaves that label blank.
    ''' </summary>
    Public strVersion As String = ""
    Private Sub FRM__SPLA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Try
                If CLN__STD.FRIENDLY = True Then
                    ' A missing or unreadable icon is caught on its own so the rest of the splash
                    ' still loads.
                    Me.Icon = New System.Drawing.Icon(oApp.ChildImageDir + "\friend.ico")
                Else
                    Me.Icon = New System.Drawing.Icon(oApp.ChildImageDir + "\child.ico")
                End If
            Catch
            End Try
            Me.Text = CLN__STD.GetSettingReg("Business", oApp.Profilo + "\Actkey", "NomeprocRiv", "Business NET")
            Me.lbVersion.Text = strVersion
            Me.lbLicenza.Text = CLN__STD.GetSettingReg("Business", oApp.Profilo + "\ActKey", "NomeLic", "NON LICENZIATO")
            Me.lbChiave.Text = "Numero di serie: " + CLN__STD.GetSettingReg("Business", oApp.Profilo + "\ActKey", "Matricola", "0")
            Dim strProductType As String
            ' The "." default matches neither E nor X, so the module check decides.
            strProductType = CLN__STD.GetSettingReg("Business", oApp.Profilo + "\ActKey", "ProductType", ".").ToUpper

            With Me
                .BackgroundImageLayout = ImageLayout.Center
                If CLN__STD.FRIENDLY = True Then
                    ' If this picture is missing, FromFile throws and the outer Catch skips the
                    ' rest, so the labels keep their designed positions and the form keeps its
                    ' designed size.
                    .BackgroundImage = System.Drawing.Bitmap.FromFile(oApp.ChildImageDir + "/splash_net_friend.jpg")
                    ' The friend picture puts the text 70 pixels higher, so lbVersion moves from
                    ' 81 to 11.
                    Me.lbVersion.Top -= 70
                    Me.lbLicenzaLabel.Top -= 70
                    Me.lbLicenza.Top -= 70
                    Me.lbChiave.Top -= 70
                    Me.lbProgres.Top -= 70
                Else
                    If strProductType = "E" Then
                        .BackgroundImage = System.Drawing.Bitmap.FromFile(oApp.ChildImageDir + "/splash_net_easy.jpg")
                    ElseIf strProductType = "X" Then
                        .BackgroundImage = System.Drawing.Bitmap.FromFile(oApp.ChildImageDir + "/splash_net_exce.jpg")
                    Else
                        ' The value is padded to 13 characters so that positions 10 to 12 exist
                        ' even when it is short or empty. For example, "ABC" becomes "ABC" plus
                        ' ten spaces, which has no S there, so the exce picture is used.
                        strProductType = CLN__STD.GetSettingReg("Business", oApp.Profilo + "\ActKey", "ModuliExt", "").ToUpper.PadRight(13)
                        ' An S at any one of the three positions is enough to choose the easy
                        ' picture.
                        If strProductType(10) = "S"c Or strProductType(11) = "S"c Or strProductType(12) = "S"c Then
                            .BackgroundImage = System.Drawing.Bitmap.FromFile(oApp.ChildImageDir + "/splash_net_easy.jpg")
                        Else
                            .BackgroundImage = System.Drawing.Bitmap.FromFile(oApp.ChildImageDir + "/splash_net_exce.jpg")
                        End If
                    End If
                End If
                ' The form takes the picture's size.
                .Height = .BackgroundImage.Height
                .Width = .BackgroundImage.Width

            End With
        Catch ex As Exception
        End Try
    End Sub
End Class
