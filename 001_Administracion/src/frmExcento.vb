' Maintains the Excentos table through a data grid: loading reads every row into a sorted view
' that starts locked, the Nuevo and Editar buttons unlock adding or editing and enable Guardar,
' and Cancelar reverts pending changes. Saving first looks up the active CasetaID, then passes
' each grid row to GuardarExcento and reloads from the database on success. Every database call
' goes through the ConexionDatos created on load, so the load event must run before any button
' handler.
Imports Negocio
Imports System.ComponentModel
Namespace Administracion
Public Class frmExcento
    Dim _edicion As Boolean
    Dim _datos As ConexionDatos
    Dim _dataSetUsuario As DataSet

    Public Sub New(datasetUsuario As DataSet)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _dataSetUsuario = datasetUsuario
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmExcento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Inicializar()
    End Sub

    Private Sub Inicializar()
        'Inicializa BD. Usuario debe tener permsios execute , SELECT, UPDATE, INSERT, DELETE.
        _datos = New ConexionDatos(True, 0)
        Call ObtenerExcento()
        btnGuardar.Enabled = False
    End Sub

    Private Sub ObtenerExcento()
        Try

            Dim dsExcentos As New DataSet
            ' IsNull defaults keep DBNull out of stored rows, because the save loop calls ToString
            ' and Convert.ToBoolean on every cell; a new row left without EsActivo saves as inactive.
            Dim cmdSelect As String = "select ExcentoID,IsNull(Dependencia,'NoAsigando') as Dependencia,IsNull(Imagen,'') As Imagen,IsNull(EsActivo,0) As EsActivo From Excentos order by ExcentoID "
            dsExcentos = _datos.ObtenerFuenteDeDatos(cmdSelect)
            ' Replacing the view's table discards any unsaved grid edits, and the flags below
            ' return the view to read-only until Nuevo or Editar is pressed.
            dvLista.Table = dsExcentos.Tables(0)
            dvLista.Table.TableName = "Lista"
            dvLista.AllowDelete = False
            dvLista.AllowEdit = False
            dvLista.AllowNew = False
            dvLista.Sort = ("ExcentoID")
            dgvLista.DataSource = dvLista
            ' Keeping ExcentoID read-only matters because the save loop uses an empty ExcentoID to
            ' choose between adding a row and editing one.
            dgvLista.Columns("ExcentoID").ReadOnly = True
            Call Me.GenerarFormatoGrid(dgvLista)
        Catch ex As Exception

            MessageBox.Show("Detalle al ObtenerExcento .Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub GenerarFormatoGrid(dgvLista As DataGridView)
        Try
            'Formato de grid
            With dgvLista


                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.SkyBlue
                .AlternatingRowsDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
                .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
            End With
        Catch ex As Exception
            txtEstatus.Text = ex.Message
        End Try
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        'Habilitar Nuevo
        dvLista.AllowNew = True
        dvLista.AllowEdit = True
        btnGuardar.Enabled = True
        btnEditar.Enabled = False
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        'Habilitar Edición
        dvLista.AllowEdit = True
        btnGuardar.Enabled = True
        btnNuevo.Enabled = False
        btnEditar.Enabled = False
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        'Deshabilitar Nuevo y Edición
        If dvLista.Table IsNot Nothing Then dvLista.Table.RejectChanges()
        dvLista.AllowNew = False
        dvLista.AllowEdit = False
        dvLista.AllowDelete = True
        btnGuardar.Enabled = False
        btnEditar.Enabled = True
        btnNuevo.Enabled = True

    End Sub
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Locking the view before reading rows also removes the grid's blank entry row, so the
        ' loop below sees only data rows.
        dvLista.AllowEdit = False
        dvLista.AllowNew = False
        If dgvLista.RowCount <= 0 Then

            Exit Sub
        End If
        Dim CasetaId As Integer = 0
        Dim cmdMaximo As String
        cmdMaximo = "select CasetaID from Caseta where EsActivo=1;"
        ' Maximo reports failure by returning an exception instead of throwing, and writes the
        ' looked-up value into CasetaId, which must end up positive or nothing is saved.
        Dim ex As Exception = _datos.Maximo(cmdMaximo, CasetaId)
        If Not ex Is Nothing Then
            txtEstatus.Text = ex.Message
            Exit Sub
        End If
        If Not CasetaId > 0 Then
            txtEstatus.Text = "CasetaID " + CasetaId.ToString + " no es válido."
            Exit Sub
        End If


        Dim bEdicion As Boolean
        Dim operacion As String
        With dgvLista
            bEdicion = False
            operacion = "Alta"
            For Each fila As DataGridViewRow In dgvLista.Rows

                ' A row with an empty ExcentoID, such as one added after Nuevo, is sent with
                ' bEdicion False; a row whose ExcentoID is 7 is sent with bEdicion True. A DBNull
                ' EsActivo is sent as False.
                If fila.Cells("ExcentoID").Value.ToString.Length > 0 Then
                    'Mode edición 
                    bEdicion = True
                    operacion = "Edición"
                Else
                    bEdicion = False
                End If
                'Control de errores
                ex = _datos.GuardarExcento(CasetaId, fila.Cells("ExcentoID").Value.ToString.Trim, _
                                           fila.Cells("Dependencia").Value.ToString.Trim _
                                              , fila.Cells("Imagen").Value.ToString.Trim _
                                                , Not IsDBNull(fila.Cells("EsActivo").Value) AndAlso Convert.ToBoolean(fila.Cells("EsActivo").Value), bEdicion)


                ' The first failing row stops the loop with its message shown; rows before it have
                ' already been passed to GuardarExcento and are not undone here.
                If Not ex Is Nothing Then
                    txtEstatus.Text = ex.Message

                    Exit Sub
                End If

            Next
            txtEstatus.Text = " Proceso con éxito."

            btnGuardar.Enabled = False
            btnEditar.Enabled = False

            ' Reloading replaces the grid with the database contents and locks the view again,
            ' while the enabled state of Nuevo is left as it was.
            Call ObtenerExcento()
        End With
    End Sub
End Class
End Namespace
