' Lets the user pick one filter over Carril rows and turns that pick into a SQL query string held
' in _filtro. The constructor receives the lane and booth DataSets, and Load fills two combos from
' the first table of each before setting _cargado. After that, the first selection in any combo
' writes its query and closes the form, so only one criterion is ever applied. Cerrar leaves
' _filtro empty instead.
Namespace Administracion
Public Class frmFiltroCarril

    Private _dscarril As New DataSet
    Private _dscaseta As New DataSet
    ''' <summary>
    ''' Stays Nothing if the form closes by any route other than one of the handlers or Cerrar.
    ''' </summary>
    Public _filtro As String
    Private _cargado As Boolean = False

    Public Sub New(dscarril As DataSet, dscaseta As DataSet)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _dscarril = dscarril
        _dscaseta = dscaseta

    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        _filtro = ""
        Me.Close()
    End Sub

    Private Sub frmFiltroCarril_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If (EsFuenteDatosValido(_dscaseta)) Then

            ' Only the first table is read, and each of its rows must have a CasetaID column.
            For Each caseta As DataRow In _dscaseta.Tables(0).Rows

                cboCasetaID.Items.Add(caseta("CasetaID"))
            Next

        End If

        If (EsFuenteDatosValido(_dscarril)) Then

            For Each carril As DataRow In _dscarril.Tables(0).Rows

                cboCarrilID.Items.Add(carril("CarrilID"))
            Next

        End If

        If (cboCarrilID.Items.Count > 0) Then

            cboCarrilID.SelectedIndex = -1
        End If
        If (cboCasetaID.Items.Count > 0) Then

            cboCasetaID.SelectedIndex = -1
        End If


        ' No item is preselected, so choosing "SI" or any other entry raises a change. This runs
        ' before _cargado, so it sets no filter.
        cboActivo.SelectedIndex = -1
        ' The handlers ignore events until this flag is set, so filling the combos does not close
        ' the dialog.
        _cargado = True
    End Sub
    ''' <summary>
    ''' True only for a non-null set whose first table has at least one row; no tables, an empty
    ''' table or any exception give False.
    ''' </summary>
    Public Function EsFuenteDatosValido(datSet As DataSet) As Boolean

        Try
            If (datSet Is Nothing) Then
                Return False
            End If
            If (datSet.Tables.Count > 0) Then
                If (datSet.Tables(0).Rows.Count > 0) Then
                    Return True
                End If
            End If

            Return False
        Catch ex As Exception

            Return False
        End Try

    End Function

    Private Sub cboCasetaID_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCasetaID.SelectedValueChanged
        If (Not _cargado) Then
            Exit Sub
        End If

        If (cboCasetaID.SelectedIndex < 0) Then
            Exit Sub
        End If

        ' The item text is joined unquoted; caseta 5 gives "select * from Carril where CasetaID=5
        ' order by CasetaID asc;".
        _filtro = "select * from Carril where CasetaID=" & Convert.ToString(cboCasetaID.Items(cboCasetaID.SelectedIndex)) & " order by CasetaID asc;"
        Me.Close()

    End Sub

    Private Sub cboCarrilID_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCarrilID.SelectedValueChanged
        If (Not _cargado) Then
            Exit Sub
        End If

        If (cboCarrilID.SelectedIndex < 0) Then
            Exit Sub
        End If

        _filtro = "select * from Carril where CarrilID=" & Convert.ToString(cboCarrilID.Items(cboCarrilID.SelectedIndex)) & " order by CarrilID asc;"
        Me.Close()
    End Sub

    Private Sub cboActivo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboActivo.SelectedValueChanged
        If (Not _cargado) Then
            Exit Sub
        End If

        Dim activo As Integer = 0
        ' Any text other than "SI" maps to 0, so "NO" yields Activo=0.
        If (cboActivo.Text = "SI") Then
            activo = 1
        Else
            activo = 0
        End If

        _filtro = "select * from Carril where Activo=" & activo & " order by CarrilID asc;"
        Me.Close()
    End Sub

End Class
End Namespace
