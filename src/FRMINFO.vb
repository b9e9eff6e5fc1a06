Imports SytaVan.CLN__STD
Imports SytaVan.CLA__MENU
Public Class FRMINFO
    ''' <summary>
    ''' Set by the caller before the form loads; Load copies it unchanged into lbBusnet.
    ''' </summary>
    Public strVersion As String = ""

    Public Overloads Function Init(ByRef App As CLE__APP, _
                ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        ' Only the application object is kept; Load takes its database release, profile, image
        ' folder, translator and error settings from it.
        oApp = App

    End Function
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Overridable Sub FRMINFO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Sect As String = ""
        Try
            lbCopy.Text = "Copyright © " & (NTSCInt(oApp.Db.Release.Substring(0, 2)) + 1994).ToString & " - Tutti i diritti riservati"
            lbBusnet.Text = strVersion
            tsInfo.SelectedTabPageIndex = 0
            lbNomlic.Text = GetSettingReg("Business", _
                     oApp.Profilo & "\ActKey", "NomeLic", "")
            lbCittalic.Text = GetSettingReg("Business", _
                     oApp.Profilo & "\ActKey", "CittaLic", "")
            lbPariva.Text = oApp.Tr(Me, 128350043849578000, "Partita IVA: ") & GetSettingReg("Business", _
                     oApp.Profilo & "\ActKey", "PartitaIva", "")
            lbSerie.Text = oApp.Tr(Me, 128350044057682000, "Numero di serie: ") & GetSettingReg("Business", _
                     oApp.Profilo & "\ActKey", "Matricola", "")
            ' Copies lbSerie after the translated prefix and serial have been added, so this line
            ' must stay after the one above.
            lbSerie2.Text = lbSerie.Text

            Try
            Catch exd As Exception
            End Try
            lbNomriv.Text = GetSettingReg("Business", _
                    oApp.Profilo & "\ActKey", "NomeRiv", "")
            ' When no reseller name is stored, built-in contact texts and the default logo are
            ' used; otherwise every reseller field comes from its own setting.
            If lbNomriv.Text = "" Then
                lbNomriv.Text = "Software House Srl"
                lbIndriv.Text = "Via Esempio, 1"
                lbCittariv.Text = "Citta"
                lbTelriv.Text = "Tel. +39 000 0000001 - Fax: +39 000 0000002"
                lbWebriv.Text = "Web: www.softwarehouse.example"
                lbMailriv.Text = "E-mail: info@softwarehouse.example"
                Try
                    pcLogo.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir & "\ntslogo.gif")
                Catch exlogo As Exception
                End Try
            Else
                lbIndriv.Text = GetSettingReg("Business", _
                                oApp.Profilo & "\ActKey", "IndirRiv", "")
                lbCittariv.Text = GetSettingReg("Business", _
                                oApp.Profilo & "\ActKey", "CittaRiv", "")
                lbTelriv.Text = GetSettingReg("Business", _
                                oApp.Profilo & "\ActKey", "TelRiv", "")
                lbWebriv.Text = GetSettingReg("Business", _
                                oApp.Profilo & "\ActKey", "WebRiv", "")
                lbMailriv.Text = GetSettingReg("Business", _
                                oApp.Profilo & "\ActKey", "EmailRiv", "")


                Sect = GetSettingReg("BUSINESS", _
                    oApp.Profilo & "\ActKey", "LogoRivAbout", "")
                ' A custom logo is loaded only when a file name is stored; a failed load is
                ' ignored and pcLogo keeps its current image.
                If Sect <> "" Then
                    Try
                        pcLogo.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir & "\" & Sect)
                    Catch exres As Exception
                    End Try
                End If
            End If
            Try
                If FRIENDLY Then
                    pcBus.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir & "\splash_net_friend_02.jpg")
                Else
                    ' The default "." matches neither "E" nor "X", so a missing ProductType falls
                    ' through to the ModuliExt check.
                    Sect = GetSettingReg("Business", _
                        oApp.Profilo & "\ActKey", "ProductType", ".").ToUpper
                    If Sect = "E" Then
                        pcBus.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir & "\splash_net_easy_02.jpg")
                    ElseIf Sect = "X" Then
                        pcBus.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir & "\splash_net_exce_02.jpg")
                    Else
                        Sect = GetSettingReg("Business", _
                            oApp.Profilo & "\ActKey", "ModuliExt", "").ToUpper
                        ' An "S" at any of the zero-based positions 10, 11 or 12 selects the easy
                        ' splash. A ModuliExt value shorter than the position being read throws
                        ' here, and the Catch below leaves pcBus without an image.
                        If Sect(10) = "S"c Or Sect(11) = "S"c Or Sect(12) = "S"c Then
                            pcBus.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir & "\splash_net_easy_02.jpg")
                        Else
                            pcBus.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir & "\splash_net_exce_02.jpg")
                        End If
                    End If
                End If
                pcBus.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
            Catch ex As Exception
            End Try

            If oMenu.GetSettingBus("OPZIONI", ".", ".", "rmtxlc", "0", " ", "0") Then
                lbAlert.Visible = False
                lbCopyright.Visible = False
            End If
        Catch ex As Exception
            ' Any other failure in Load is passed to GestError with the application's error-log
            ' settings.
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub
End Class
