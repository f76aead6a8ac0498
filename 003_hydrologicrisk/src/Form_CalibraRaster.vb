''' <summary>
''' Lets the user choose an image and turn its pixel size into real-world dimensions for the shared
''' raster held in Module_Grafica.Raster_Renamed. When the form becomes visible, the first Activated
''' event picks import or calibration mode from the raster's Action. In calibration mode it also
''' fills the origin and path fields and loads the preview. B_Apri swaps the preview image, and B_Ok
''' writes the origin, the scaled width and height, and the path back to the raster. Inizializzato
''' ties these together by limiting the setup to once per showing.
''' </summary>
Public Class Form_CalibraRaster

    Public Enum Operazioni
        IMPORTA
        CALIBRA
    End Enum

    ''' <summary>
    ''' Set in Activated and read by B_Ok to choose which fields are written back.
    ''' </summary>
    Public Property Operazione As Operazioni = Operazioni.IMPORTA

    ''' <summary>
    ''' Activated fires every time the form regains focus, so without this flag user edits would be
    ''' overwritten by the raster's values.
    ''' </summary>
    Private Inizializzato As Boolean = False

    Private Sub Form_CalibraRaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Utility.TranslateForm(Me)
    End Sub

    Private Sub Form_CalibraRaster_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Reset on hide so the next showing runs the setup in Activated again.
        If Not Me.Visible Then Me.Inizializzato = False
    End Sub

    ''' <summary>
    ''' The new image is assigned before the old one is disposed, so the PictureBox never holds a
    ''' disposed image.
    ''' </summary>
    Private Sub ImpostaImmagine(ByVal Percorso As String)
        Dim Precedente As Image = Me.PictureBox1.BackgroundImage
        Me.PictureBox1.BackgroundImage = Image.FromFile(Percorso)
        If Precedente IsNot Nothing Then Precedente.Dispose()
    End Sub

    Private Sub Form_CalibraRaster_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If Me.Inizializzato Then Return
        Me.Inizializzato = True

        ' Recomputed each time the form is shown from the shared raster's Action, so a value set here or
        ' by Cancel does not carry over; Action 1 means import.
        Me.Operazione = If(Module_Grafica.Raster_Renamed.Action = 1, Operazioni.IMPORTA, Operazioni.CALIBRA)

        Select Case Me.Operazione

            Case Operazioni.CALIBRA

                Me.TB_x.Text = Module_Grafica.Raster_Renamed.Xo
                Me.TB_y.Text = Module_Grafica.Raster_Renamed.Yo
                Me.TB_Path.Text = Module_Grafica.Raster_Renamed.File

                ' A missing file only shows a message; the fields stay filled and the previous
                ' preview is kept.
                If Not (System.IO.File.Exists(Me.TB_Path.Text)) Then

                    Call Module_MsgBox.MsgBox(aq.gk(19103), vbOKOnly + vbInformation, Nothing)
                    Return

                End If

                Call ImpostaImmagine(Me.TB_Path.Text)

            Case Else

        End Select
    End Sub

    Private Sub B_Apri_Click(sender As Object, e As EventArgs) Handles B_Apri.Click
        Using win As New OpenFileDialog

            win.Filter = aq.gk(30599)

            If win.ShowDialog = Windows.Forms.DialogResult.OK Then
                Call ImpostaImmagine(win.FileName)
                Me.TB_Path.Text = win.FileName
            End If
        End Using
    End Sub

    Private Sub B_Ok_Click(sender As Object, e As EventArgs) Handles B_Ok.Click
        ' Val ignores locale and yields 0 for empty or non-numeric text, so one localized string
        ' is replaced before parsing.
        Dim Reale As Single = Val(Replace(Me.TB_Reale.Text, aq.gk(30646), aq.gk(30025)))
        Dim Misurata As Single = Val(Replace(Me.TB_Misurata.Text, aq.gk(30646), aq.gk(30025)))

        ' Zero, negative or unreadable lengths fall back to 1, so the factor below is always
        ' positive.
        If Reale <= 0 Then
            Reale = 1
        End If

        If Misurata <= 0 Then
            Misurata = 1
        End If

        ' For example, Misurata 200 and Reale 50 give 4, so an image 800 pixels wide gets Lr =
        ' 200.
        Dim ScalaFactor As Single = Misurata / Reale

        ' Guards a Single quotient that underflows to 0 when Reale is huge compared with Misurata.
        If ScalaFactor = 0 Then
            ScalaFactor = 1
        End If

        Select Case Me.Operazione

            Case Operazioni.CALIBRA
                Module_Grafica.Raster_Renamed.Xo = Module_Pub.ValR(Me.TB_x.Text)
                Module_Grafica.Raster_Renamed.Yo = Module_Pub.ValR(Me.TB_y.Text)
                ' Without a loaded image, calibration still updates the origin and path but keeps
                ' the old Lr and Hr.
                If Me.PictureBox1.BackgroundImage IsNot Nothing Then
                    Module_Grafica.Raster_Renamed.Lr = Me.PictureBox1.BackgroundImage.Width / ScalaFactor
                    Module_Grafica.Raster_Renamed.Hr = Me.PictureBox1.BackgroundImage.Height / ScalaFactor
                End If
                Module_Grafica.Raster_Renamed.File = Me.TB_Path.Text
            Case Else

                ' In import mode an empty path writes nothing to the raster.
                If Me.TB_Path.Text.Length > 0 Then

                    Module_Grafica.Raster_Renamed.Xo = Module_Pub.ValR(Me.TB_x.Text)
                    Module_Grafica.Raster_Renamed.Yo = Module_Pub.ValR(Me.TB_y.Text)
                    Module_Grafica.Raster_Renamed.Lr = Me.PictureBox1.BackgroundImage.Width / ScalaFactor
                    Module_Grafica.Raster_Renamed.Hr = Me.PictureBox1.BackgroundImage.Height / ScalaFactor
                    Module_Grafica.Raster_Renamed.File = Me.TB_Path.Text
                End If
        End Select

        ' Closing a dialog shown modally only hides it, so the same instance can be shown again; under
        ' Mono a plain Hide leaves the main window disabled.
        Me.Close()
    End Sub

    Private Sub B_Annulla_Click(sender As Object, e As EventArgs) Handles B_Annulla.Click
        ' Cancel writes nothing back to the shared raster.
        Me.Operazione = Operazioni.IMPORTA
        Me.Close()
    End Sub

End Class
