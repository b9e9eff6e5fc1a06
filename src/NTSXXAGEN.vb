''' <summary>
''' A tile that shows one entry: an image docked to the left, a bold first line at the top and a
''' second line filling the rest. InizializzaEvento fills both lines, sets the description as the
''' tooltip of the control and of both labels, and stores the company code and number it is given.
''' </summary>
Public Class NTSXXAGEN
    Inherits NTSUserControl

    Private ReadOnly pbImage As New PictureBox
    Private ReadOnly lbRiga1 As New Label
    Private ReadOnly lbRiga2 As New Label
    Private ReadOnly oTip As New ToolTip

    Public strNomeCampo As String = ""
    Public strDitta As String = ""
    Public lCodCrac As Integer

    Public Sub New()
        pbImage.Dock = DockStyle.Left
        pbImage.Width = 32
        pbImage.SizeMode = PictureBoxSizeMode.Zoom
        lbRiga2.Dock = DockStyle.Fill
        lbRiga1.Dock = DockStyle.Top
        lbRiga1.Font = New Font(Font, FontStyle.Bold)
        ' Docking lays out the last added control first, so the picture takes its full-height left
        ' strip before the top label and the fill label share what remains.
        Controls.Add(lbRiga2)
        Controls.Add(lbRiga1)
        Controls.Add(pbImage)
        Size = New Size(190, 70)
    End Sub

    Public Property pnImage As Image
        Get
            Return pbImage.Image
        End Get
        Set(ByVal value As Image)
            pbImage.Image = value
        End Set
    End Property

    Public Sub InizializzaEvento(ByVal strRiga1 As String, ByVal strRiga2 As String, ByVal strDescr As String, ByVal strCodditt As String, ByVal lCodcrac As Integer)
        lbRiga1.Text = strRiga1
        lbRiga2.Text = strRiga2
        oTip.SetToolTip(Me, strDescr)
        oTip.SetToolTip(lbRiga1, strDescr)
        oTip.SetToolTip(lbRiga2, strDescr)
        strDitta = strCodditt
        Me.lCodCrac = lCodcrac
    End Sub
End Class
