''' <summary>
''' The company information of config.ini, section [InfoEmpresa]: one box per key, filled on Load and
''' written back by Guardar.
''' </summary>
Public Class frmInformacionEmpresa
    ''' <summary>
    ''' Each box is filled by its own INIAccess getter in the order shown; if one getter throws, the
    ''' boxes after it keep their designer text and the error is shown and logged.
    ''' </summary>
    Private Sub frmInformacionEmpresa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.txtRazonSocial.Text = INIAccess.GetRazonSocial()
            Me.txtDomicilio.Text = INIAccess.GetDomicilio()
            Me.txtLocalidad.Text = INIAccess.GetLocalidad()
            Me.txtCodigoPostal.Text = INIAccess.GetCodigoPostal()
            Me.txtTelefono.Text = INIAccess.GetTelefono()
            Me.txtFax.Text = INIAccess.GetFax()
            Me.txtMail.Text = INIAccess.GetMail()
            Me.txtProvincia.Text = INIAccess.GetProvincia()
            Me.txtCUIT.Text = INIAccess.GetCUIT()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmInformacionEmpresa_Load")
        End Try
    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Try
            ' Keys are written one at a time with no rollback, so an exception partway leaves the
            ' earlier keys saved, the later ones unchanged, and the form still open because Close
            ' is never reached. Text is stored exactly as typed, with no trimming.
            INIAccess.SetRazonSocial(Me.txtRazonSocial.Text)
            INIAccess.SetDomicilio(Me.txtDomicilio.Text)
            INIAccess.SetLocalidad(Me.txtLocalidad.Text)
            INIAccess.SetCodigoPostal(Me.txtCodigoPostal.Text)
            INIAccess.SetTelefono(Me.txtTelefono.Text)
            INIAccess.SetFax(Me.txtFax.Text)
            INIAccess.SetMail(Me.txtMail.Text)
            INIAccess.SetProvincia(Me.txtProvincia.Text)
            INIAccess.SetCUIT(Me.txtCUIT.Text)
            ' The form closes only after all nine setters have returned.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnGuardar_Click")
        End Try
    End Sub
End Class
