' Windows form that drives the Esteganografia module: one button hides any chosen file inside a
' chosen BMP image, and the other recovers hidden data from a BMP. A track bar picks the level,
' and positions 0, 1 and 2 map to 1, 2 or 4 bits in both directions, so extraction only succeeds
' with the level used when hiding. Both handlers report failures in a message box and then call
' FileClose, which closes any files still open through the Visual Basic FileOpen functions.
Option Explicit On
Imports Estega.Esteganografia

Public Class Principal

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.OpenFileDialog1.Filter = "Archivos BMP|*.bmp"
        Me.OpenFileDialog2.Filter = "Todos los archivos|*.*"
        Me.OpenFileDialog1.Title = "Elija el archivo BMP en el que va a esteganografiar"
        Me.OpenFileDialog2.Title = "Elija el archivo que desea ocultar en el BMP"
        Dim Respuesta1 As DialogResult = Me.OpenFileDialog1.ShowDialog()
        Dim Respuesta2 As DialogResult = Me.OpenFileDialog2.ShowDialog()
        ' Both dialogs are always shown before this check, and Or evaluates every operand, so a
        ' cancel in either dialog or an empty path leaves the handler without touching any file.
        If Respuesta1 <> DialogResult.OK Or Respuesta2 <> DialogResult.OK Or Me.OpenFileDialog1.FileName = "" Or Me.OpenFileDialog2.FileName = "" Then Exit Sub
        Try
            ' Positions 0, 1 and 2 become 1, 2 and 4 bits; any other track bar value calls
            ' nothing.
            If Me.TrackBarNivel.Value = 0 Then
                Esteganografiar(Me.OpenFileDialog1.FileName, Me.OpenFileDialog2.FileName, 1, Me.ProgressBar1)
            ElseIf Me.TrackBarNivel.Value = 1 Then
                Esteganografiar(Me.OpenFileDialog1.FileName, Me.OpenFileDialog2.FileName, 2, Me.ProgressBar1)
            ElseIf Me.TrackBarNivel.Value = 2 Then
                Esteganografiar(Me.OpenFileDialog1.FileName, Me.OpenFileDialog2.FileName, 4, Me.ProgressBar1)
            End If
        Catch ex As Exception
            MsgBox("No se ha podido completar el proceso." & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        End Try
        ' Runs after success and after a caught error alike, but the early Exit Sub above skips
        ' it.
        FileClose()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.OpenFileDialog1.Filter = "Archivos BMP|*.bmp"
        Me.OpenFileDialog1.Title = "Elija el archivo BMP que contiene datos esteganografiados"
        If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If Me.OpenFileDialog1.FileName = "" Then Exit Sub
        Try
            ' Uses the same position-to-bits mapping as Button1_Click, which the retry advice in
            ' the error text relies on.
            If Me.TrackBarNivel.Value = 0 Then
                Desesteganografiar(Me.OpenFileDialog1.FileName, ExtrRutArch(Me.OpenFileDialog1.FileName), 1, Me.ProgressBar1)
            ElseIf Me.TrackBarNivel.Value = 1 Then
                Desesteganografiar(Me.OpenFileDialog1.FileName, ExtrRutArch(Me.OpenFileDialog1.FileName), 2, Me.ProgressBar1)
            ElseIf Me.TrackBarNivel.Value = 2 Then
                Desesteganografiar(Me.OpenFileDialog1.FileName, ExtrRutArch(Me.OpenFileDialog1.FileName), 4, Me.ProgressBar1)
            End If
        Catch ex As Exception
            ' Every exception from extraction ends up in this one message, so ex.Message is never
            ' shown here.
            MsgBox("No se han encontrado datos esteganografiados por este programa en el" & vbNewLine & _
                   "archivo seleccionado." & vbNewLine & vbNewLine & _
                   "   Este error se puede dever a que:" & vbNewLine & _
                   "     · El archivo no contiene datos esteganografiados por este programa." & vbNewLine & _
                   "     · El archivo ha cambiado y la información se ha perdido." & vbNewLine & _
                   "     · No ha elegido el mismo nivel de compreción que eligió al" & vbNewLine & _
                   "        esteganografiar, prueve con los otros dos niveles.", _
            MsgBoxStyle.Critical, "No se encuentran datos.")
        End Try
        FileClose()
    End Sub

    Private Sub TrackBarNivel_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarNivel.Scroll
        ' Each figure equals bits times three divided by eight, e.g. 2 * 3 / 8 = 0.750 and 4 * 3 /
        ' 8 = 1.500.
        If Me.TrackBarNivel.Value = 0 Then
            Me.LblNivel.Text = "1 Bit: 0,375 Caracteres / Pixel"
        ElseIf Me.TrackBarNivel.Value = 1 Then
            Me.LblNivel.Text = "2 Bit: 0,750 Caracteres / Pixel"
        ElseIf Me.TrackBarNivel.Value = 2 Then
            Me.LblNivel.Text = "4 Bit: 1,500 Caracteres / Pixel"
        End If
    End Sub

End Class
