Imports System.IO

Public Class frmMain

    ' Evento que comprueba si quiere salir de la aplicación
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Setting e.Cancel to True keeps the form open. btnExit goes through this same prompt.
        Dim respuesta As DialogResult

        ' Mensaje
        respuesta = MessageBox.Show("La información modificada no se guardará hasta " & vbCr & _
                                    "haber pulsado el botón Guardar." & vbCr & _
                                    "¿Realmente quieres salir?", "Salir", MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question)

        ' Comprobamos si está seguro de que quiere salir
        If respuesta = Windows.Forms.DialogResult.Yes Then
            ' El usuario desea salir
            e.Cancel = False
        Else
            ' El usuario desea quedarse
            e.Cancel = True
        End If


    End Sub

    ' Evento para cargar el formulario
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Seteamos el nombre del programa
        lblAppName.Text = My.Application.Info.ProductName & " v" & My.Application.Info.Version.ToString

        ' Seteamos el nombre de la empresa
        lblCompany.Text = My.Application.Info.CompanyName

        ' Seteamos la descripción
        lblDescription.Text = My.Application.Info.Description

        ' Seteamos el copyright
        lblCopyright.Text = My.Application.Info.Copyright

        ' Desactivamos los botones y controles
        btnModify.Enabled = False
        ' These stay disabled until a file loads, since saving reads every entry from both lists.
        btnSave.Enabled = False
        lbItemsList.Enabled = False
        tbItemName.Enabled = False

        ' Seteamos los filtros
        dgSaveFile.Filter = "Todos los archivos (*.*)|*.*"
        dgSaveFile.FileName = ""
        dgOpenFile.Filter = "Todos los archivos (*.*)|*.*"
        dgOpenFile.FileName = ""

        ' Simulamos click en botón cargar
        btnLoad.PerformClick()

    End Sub

    ' Evento que se lanza al seleccionar otro item
    Private Sub lbItemsList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbItemsList.SelectedIndexChanged
        tbItemName.Text = lbItemsList.Text
    End Sub

    ' Evento que se lanza al pulsar en el botón de salir
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ' Evento que se lanza al pulsar el botón modificar
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click

        If lbItemsList.SelectedIndex >= 0 Then
            ' Only the list changes here. The file is written when Guardar is pressed.
            lbItemsList.Items(lbItemsList.SelectedIndex) = tbItemName.Text
        End If

    End Sub

    ' Evento que se lanza al pulsar el botón guardar
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim index As Integer
        Dim counter As Integer
        Dim byteX As Byte
        Dim byteY As Byte
        Dim byteAsciiChar As Byte

        ' Miramos si pulsó Guardar y se selecciono un archivo
        If (dgSaveFile.ShowDialog() = Windows.Forms.DialogResult.OK And dgSaveFile.FileName <> "") Then
            Dim fs As New FileStream(dgSaveFile.FileName, FileMode.Create)
            Dim bw As New BinaryWriter(fs)
            dgSaveFile.OverwritePrompt = True

            ' Seteamos la variable index
            index = 0

            ' Recorremos la lista
            For index = 0 To lbIndexList.Items.Count - 1
                ' Obtenemos el byte x e y
                byteX = Val("&h" + Mid(lbIndexList.Items(index), 1, 2))
                ' For example, "0A01" gives byteX = &H0A (10) and byteY = &H01.
                byteY = Val("&h" + Mid(lbIndexList.Items(index), 3, 2))

                ' Escribimos los bytes del index
                bw.Write(byteX)
                bw.Write(byteY)

                ' Escribimos el nombre de cada index
                For counter = 1 To Len(lbItemsList.Items(index))
                    ' Asc maps each character back to one byte. This mirrors Chr in the loader.
                    byteAsciiChar = Asc(Mid(lbItemsList.Items(index), counter, 1))
                    bw.Write(byteAsciiChar)
                Next counter

                ' Si no es el último index
                If index <> lbIndexList.Items.Count - 1 Then
                    ' Chr(0) is written as a Char, which the writer's default UTF-8 encoding
                    ' stores as a single 0 byte.
                    bw.Write(Chr(0))
                End If
            Next

            ' Se cierra el archivo
            bw.Close()
            fs.Close()

            ' Archivo guardado con éxito
            MessageBox.Show("Archivo guardado correctamente.", "Archivo guardado", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

    ' Evento que se lanza al pulsar el botón cargar
    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim filePath As String
        Dim byteArray() As Byte
        Dim j As Integer
        Dim index As Integer
        Dim x As Integer
        Dim reading As Boolean
        Dim codeBytesRead As Integer
        Dim records As String()
        Dim infoFile As FileInfo

        ' Miramos si pulsó Cargar y se ha seleccionado un archivo
        If (dgOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK And dgOpenFile.FileName <> "") Then
            ' Recibimos el path del archivo
            filePath = dgOpenFile.FileName

            ' Activamos los elementos necesarios
            btnModify.Enabled = True
            btnSave.Enabled = True
            lbItemsList.Enabled = True
            tbItemName.Enabled = True

            ' Abrimos el archivo
            Dim fs As New FileStream(filePath, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fs)
            infoFile = New FileInfo(filePath)

            ' Leemos el archivo en el array
            byteArray = br.ReadBytes(infoFile.Length)

            ' Cerramos archivo
            br.Close()
            fs.Close()


            reading = False
            codeBytesRead = 0
            ' There are 514 slots, 0 to 513, one per record; a longer file adds more below.
            ReDim records(513)
            index = 0
            ' Parseamos los datos
            For j = 0 To infoFile.Length - 1
                If (codeBytesRead < 2) Then
                    codeBytesRead = codeBytesRead + 1

                    ' Pad each code byte to two hex digits so every code takes exactly four
                    ' characters. For example, 0x5 becomes "05" and 0x0A stays "0A", and the split
                    ' below at character 5 relies on this.
                    If Len(Hex(byteArray(j))) = 1 Then
                        records(index) = records(index) & "0" & Hex(byteArray(j))
                    Else
                        records(index) = records(index) & Hex(byteArray(j))
                    End If
                End If
                ' Test reading before it is set below, so the second code byte is not also added
                ' to the name. A code byte of 0 does not end a record, because reading is still
                ' False then.
                If (reading = True) Then
                    If byteArray(j) = 0 Then
                        index = index + 1
                        If index > UBound(records) Then ReDim Preserve records(index)
                        codeBytesRead = 0
                        reading = False
                    Else
                        records(index) = records(index) & Chr(byteArray(j))
                    End If
                End If
                If (codeBytesRead = 2) Then
                    reading = True
                End If
            Next j

            ' Vaciamos las listas
            lbIndexList.Items.Clear()
            lbItemsList.Items.Clear()

            ' The last record has no terminating zero, so index ends at 513 and this adds 514
            ' entries. The two lists stay parallel, and position i in each is the same record.
            For x = 0 To index
                lbIndexList.Items.Add(Mid(records(x), 1, 4))
                lbItemsList.Items.Add(Mid(records(x), 5, Len(records(x))))
            Next x

            ' Seteamos el textbox
            tbItemName.Text = lbItemsList.Items(0)

        End If
    End Sub
End Class
