''' <summary>
''' Shows lists of channel, transponder, satellite and favourites data in a set of DataGridView
''' grids, each bound directly to a table of the same program. On load, every grid is bound to the
''' tables whose names start with tb_. RadioButton1 then switches all grids together between that
''' tb_ set and a parallel w_tb_ set, with the same grid-to-table layout in both. Three buttons each
''' open another form as a modal dialog.
''' </summary>
Public Class frmTabelle
    Private Sub DataGridView7_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellContentClick

    End Sub
    Private Sub frmTabelle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = tb_E2_Satelliti
        DataGridView2.DataSource = tb_E2_Trasponder
        DataGridView3.DataSource = tb_E2_Service
        DataGridView4.DataSource = tb_E2_Preferiti
        DataGridView7.DataSource = tb_ListaCanaliGenerali
        DataGridView6.DataSource = tb_ListaPreferiti
        DataGridView5.DataSource = tb_ListaSatelliti
        DataGridView10.DataSource = tb_E2_Satelliti
        DataGridView11.DataSource = tb_E2_Trasponder
        DataGridView12.DataSource = tb_E2_Service
        DataGridView13.DataSource = tb_E2_Preferiti
        ' These assignments replace the ones just made to grids 10 to 13, so after load those
        ' grids show the ALi3612 tables, the same binding the checked branch of the radio handler
        ' uses.
        DataGridView10.DataSource = tb_ALi3612_sat
        DataGridView11.DataSource = tb_ALi3612_Tp
        DataGridView12.DataSource = tb_ALi3612_Ch
        DataGridView13.DataSource = tb_ALi3612_Fav
        DataGridView9.DataSource = tb_ALi3612_Grup
        DataGridView14.DataSource = tb_spark_sat
        DataGridView15.DataSource = tb_spark_Tp
        DataGridView16.DataSource = tb_spark_Ch
        DataGridView17.DataSource = tb_spark_Fav

        ' Grids 18 to 22 have the same bindings here as in the checked branch of
        ' RadioButton1_CheckedChanged, so a newly added grid needs a line here and in both
        ' branches there.
        DataGridView18.DataSource = tb_NeutrinoHD_Satellites
        DataGridView19.DataSource = tb_NeutrinoHD_webtv
        DataGridView20.DataSource = tb_NeutrinoHD_Services
        DataGridView21.DataSource = tb_NeutrinoHD_uBouquets
        DataGridView22.DataSource = tb_NeutrinoHD_Bouquets
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so one handler covers both directions
    ''' of the switch. Load binds the tb_ set whatever the button's state, so the w_tb_ set appears
    ''' only after the button's state changes. Setting DataSource replaces the grid's earlier
    ''' binding.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            DataGridView1.DataSource = tb_E2_Satelliti
            DataGridView2.DataSource = tb_E2_Trasponder
            DataGridView3.DataSource = tb_E2_Service
            DataGridView4.DataSource = tb_E2_Preferiti
            DataGridView7.DataSource = tb_ListaCanaliGenerali
            DataGridView6.DataSource = tb_ListaPreferiti
            DataGridView5.DataSource = tb_ListaSatelliti
            DataGridView10.DataSource = tb_ALi3612_sat
            DataGridView11.DataSource = tb_ALi3612_Tp
            DataGridView12.DataSource = tb_ALi3612_Ch
            DataGridView13.DataSource = tb_ALi3612_Fav
            DataGridView9.DataSource = tb_ALi3612_Grup
            DataGridView14.DataSource = tb_spark_sat
            DataGridView15.DataSource = tb_spark_Tp
            DataGridView16.DataSource = tb_spark_Ch
            DataGridView17.DataSource = tb_spark_Fav

            DataGridView18.DataSource = tb_NeutrinoHD_Satellites
            DataGridView19.DataSource = tb_NeutrinoHD_webtv
            DataGridView20.DataSource = tb_NeutrinoHD_Services
            DataGridView21.DataSource = tb_NeutrinoHD_uBouquets
            DataGridView22.DataSource = tb_NeutrinoHD_Bouquets
        Else

            DataGridView1.DataSource = w_tb_E2_Satelliti
            DataGridView2.DataSource = w_tb_E2_Trasponder
            DataGridView3.DataSource = w_tb_E2_Service
            DataGridView4.DataSource = w_tb_E2_preferiti
            DataGridView7.DataSource = w_tb_ListaCanaliGenerali
            DataGridView6.DataSource = w_tb_ListaPreferiti
            DataGridView5.DataSource = w_tb_ListaSatelliti
            DataGridView10.DataSource = w_tb_ALi3612_Sat
            DataGridView11.DataSource = w_tb_ALi3612_Tp
            DataGridView12.DataSource = w_tb_ALi3612_Ch
            DataGridView13.DataSource = w_tb_ALi3612_Fav
            DataGridView9.DataSource = w_tb_ALi3612_Grup
            DataGridView14.DataSource = w_tb_spark_sat
            DataGridView15.DataSource = w_tb_spark_Tp
            DataGridView16.DataSource = w_tb_spark_Ch
            DataGridView17.DataSource = w_tb_spark_Fav

            DataGridView18.DataSource = w_tb_NeutrinoHD_Satellites
            DataGridView19.DataSource = w_tb_NeutrinoHD_webtv
            DataGridView20.DataSource = w_tb_NeutrinoHD_Services
            DataGridView21.DataSource = w_tb_NeutrinoHD_uBouquets
            DataGridView22.DataSource = w_tb_NeutrinoHD_Bouquets

        End If
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the console form closes. A form shown modally is not disposed when
    ''' it closes, so Dispose frees it here.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim f As New frmConsoleTelnet
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Same modal open-then-dispose pattern as Button1, for Form3.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim F As New Form3
        F.ShowDialog()
        F.Dispose()
    End Sub

    ''' <summary>
    ''' Same modal open-then-dispose pattern, for Form2.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim F As New Form2
        F.ShowDialog()
        F.Dispose()
    End Sub
End Class
