' Lets the user look up premises by house number, street parts and town, and copies a chosen match
' into the open ViewandQA form. The constructor first fills the prefix, suffix and town drop-downs
' from the Fill_combo_clientapp procedure, then puts the caller's address parts into them and runs
' the premise search at once. Choosing a town reloads the street-name list for that town, and the
' Search button reruns the query with the current entries. Double-clicking a result row reads its
' cells by position, writes them into one of two field sets on ViewandQA chosen by its form type,
' and closes the dialog.
Imports System.Drawing.Printing
Imports System.Drawing.Color
Imports System.Data.SqlClient
Namespace Service_Order_DRATAVIO
Public Class S_Get_premise_PRIRATEC
    ''' <summary>
    ''' Both connections use the same shared connection string: conn backs the premise search and
    ''' conn1 the drop-down fills. Methods open them on demand and close them in Finally blocks, so
    ''' neither is meant to stay open between calls.
    ''' </summary>
    Dim conn As New SqlClient.SqlConnection(commonUser.Common.conn)
    Dim conn1 As New SqlClient.SqlConnection(commonUser.Common.conn)
    Dim cmd As SqlCommand = Nothing


    ''' <summary>
    ''' The drop-downs must be filled before their Text is set, because binding a list selects its
    ''' first item and would overwrite any earlier entry. The town is set before the street because
    ''' a town change can reload the street list with no selection, which would wipe a street set
    ''' earlier. The search at the end reads the entries back from the controls, trimmed.
    ''' </summary>
    Sub New(ByVal house_no As String, ByVal ADDR_PREFIX_1 As String, ByVal ADDR_PREFIX_2 As String, ByVal STREET_NM As String, ByVal ADDR_SUFFIX_CD As String, ByVal STREET_SUFFIX_CD As String, ByVal TOWN_NM As String)
        InitializeComponent()
        load_ddls()
        cmb_1_city.Text = TOWN_NM
        txt_1_add1.Text = house_no
        cmb_1_add2.Text = ADDR_PREFIX_1
        cmb_1_add2_1.Text = ADDR_PREFIX_2
        cmb_1_add3.Text = STREET_NM
        cmb_1_add4_1.Text = ADDR_SUFFIX_CD
        cmb_1_add4.Text = STREET_SUFFIX_CD
        get_premiseno_CITY(txt_1_add1.Text.Trim, cmb_1_add2.Text.Trim, cmb_1_add2_1.Text.Trim, cmb_1_add3.Text.Trim, cmb_1_add4.Text.Trim, cmb_1_city.Text.Trim)
    End Sub
    Private Sub Get_premise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Runs Fill_combo_clientapp with the list name as searchtext and binds the first returned
    ''' table, showing and storing its t_values column. The first item is then selected. Any
    ''' failure, including an empty list where item 0 cannot be selected, appears in a message box
    ''' instead of being thrown to the caller.
    ''' </summary>
    Private Sub Fill_ComboFields(comboField As ComboBox, cmdText As String)
        Dim cmd As SqlCommand = New SqlCommand()
        Dim adapter As SqlDataAdapter
        Dim dSet As DataSet
        Try
            cmd.CommandText = "Fill_combo_clientapp "
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = conn1
            cmd.Parameters.AddWithValue("searchtext", cmdText)
            If conn1.State = ConnectionState.Closed Then
                conn1.Open()
            End If
            dSet = New DataSet()
            dSet.Tables.Clear()
            adapter = New SqlDataAdapter(cmd)
            adapter.Fill(dSet)
            comboField.DataSource = dSet.Tables(0)
            comboField.DisplayMember = "t_values"
            comboField.ValueMember = "t_values"
            comboField.SelectedIndex = 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            ' Closing here returns conn1 to Closed, so the next of the five load_ddls calls finds
            ' it closed and opens it again.
            If conn1.State = ConnectionState.Open Then
                conn1.Close()
            End If
            cmd = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Five separate round trips, one per list name, each filling the combo that shows that part of
    ''' the address.
    ''' </summary>
    Private Sub load_ddls()

        Fill_ComboFields(cmb_1_add2, "ADDR_PREFIX_1")
        Fill_ComboFields(cmb_1_add2_1, "ADDR_PREFIX_2")
        Fill_ComboFields(cmb_1_add4_1, "ADDR_SUFFIX_CD")
        Fill_ComboFields(cmb_1_add4, "STREET_SUFFIX_CD")
        Fill_ComboFields(cmb_1_city, "TOWN_NM")


    End Sub
    ''' <summary>
    ''' Fills the street combo from get_streetname_city for the given town and binds its street_nm
    ''' column. The town is trimmed before it is sent. An error is shown in a message box and the
    ''' combo keeps its previous list.
    ''' </summary>
    Private Sub load_streetname(ByVal comboField As ComboBox, CITY As String)
        Try
            Dim adapter As SqlDataAdapter
            Dim dSet As DataSet
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If

            Dim cmd As SqlCommand = New SqlCommand()
            cmd.CommandText = "get_streetname_city "
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = conn1
            cmd.Parameters.AddWithValue("city", CITY.Trim)


            dSet = New DataSet()
            dSet.Tables.Clear()
            adapter = New SqlDataAdapter(cmd)
            adapter.Fill(dSet)
            comboField.DataSource = dSet.Tables(0)
            comboField.DisplayMember = "street_nm"
            comboField.ValueMember = "street_nm"
            ' An index of -1 leaves no street chosen after a town change, so a street from another
            ' town is not kept by accident.
            comboField.SelectedIndex = -1

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Binding a DataTable can raise this event before DisplayMember is set, while Text still holds
    ''' the row type name. That case and a cleared selection are skipped, so street names are only
    ''' loaded for a real town.
    ''' </summary>
    Private Sub cmb_1_city_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_1_city.SelectedIndexChanged
        If cmb_1_city.Text = "System.Data.DataRowView" Then
            Exit Sub

        End If
        If cmb_1_city.SelectedIndex < 0 Then
            Exit Sub
        End If
        load_streetname(cmb_1_add3, cmb_1_city.Text)

    End Sub

    ''' <summary>
    ''' Uses the same six trimmed entries as the constructor, so a search from the button matches
    ''' what the dialog shows.
    ''' </summary>
    Private Sub btn_Search_Click(sender As System.Object, e As System.EventArgs) Handles btn_Search.Click
        get_premiseno_CITY(txt_1_add1.Text.Trim, cmb_1_add2.Text.Trim, cmb_1_add2_1.Text.Trim, cmb_1_add3.Text.Trim, cmb_1_add4.Text.Trim, cmb_1_city.Text.Trim)
    End Sub

    ''' <summary>
    ''' Runs Get_Add_Premise with the six address parts and shows its first result table in
    ''' gdv_overall. A blank house number ends the call before any query and leaves the grid as it
    ''' was, so the dialog can open with an empty grid when the caller passes no house number.
    ''' </summary>
    Private Sub get_premiseno_CITY(ByVal HOUSE_NO As String, ByVal ADDR_PREFIX_1 As String, ADDR_PREFIX_2 As String, STREET_NM As String, STREET_SUFFIX_CD As String, TOWN_NM As String)


        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        ' conn was opened just above, so it is closed before this early return.
        If HOUSE_NO.Trim.Length = 0 Then
            conn.Close()
            Return
        End If
        Dim cmd As SqlCommand = Nothing
        Dim dread As SqlDataReader = Nothing
        cmd = New SqlCommand
        cmd.CommandText = "Get_Add_Premise"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn
        cmd.Parameters.AddWithValue("HOUSE_NO", HOUSE_NO.Trim)
        cmd.Parameters.AddWithValue("ADDR_PREFIX_1", ADDR_PREFIX_1.Trim)
        cmd.Parameters.AddWithValue("ADDR_PREFIX_2", ADDR_PREFIX_2.Trim)
        cmd.Parameters.AddWithValue("STREET_NM", STREET_NM.Trim)
        cmd.Parameters.AddWithValue("STREET_SUFFIX_CD", STREET_SUFFIX_CD.Trim)
        cmd.Parameters.AddWithValue("TOWN_NM", TOWN_NM.Trim)

        Dim adapter As SqlDataAdapter
        Dim dSet As DataSet
        Try
            If conn.State <> ConnectionState.Open Then
                conn.Open()
            End If
            dSet = New DataSet()
            adapter = New SqlDataAdapter(cmd)
            adapter.Fill(dSet)
            gdv_overall.DataSource = dSet.Tables(0)

            ' Widths are set by column position, so the result needs at least ten columns. With
            ' fewer, the index error is caught and shown as a message. Columns 0, 1 and 5 keep
            ' their default widths.
            gdv_overall.Columns(2).Width = 90
            gdv_overall.Columns(3).Width = 60
            gdv_overall.Columns(4).Width = 60
            gdv_overall.Columns(6).Width = 60
            gdv_overall.Columns(7).Width = 60
            gdv_overall.Columns(8).Width = 60
            gdv_overall.Columns(9).Width = 60

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try
        Finally
            If conn.State <> ConnectionState.Closed Then
                conn.Close()
            End If
        End Try

        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If


    End Sub

    ''' <summary>
    ''' Copies the selected match into the open ViewandQA and closes this dialog.
    ''' </summary>
    Private Sub gdv_overall_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gdv_overall.CellDoubleClick
        ' Values are read from SelectedCells by position, cell 0 through cell 22, so the column
        ' order returned by Get_Add_Premise decides which field each value lands in. For example,
        ' cell 5 becomes the street name and cell 22 the site ID.
        If gdv_overall.Rows.Count = 0 Then
            Exit Sub
        End If
        If gdv_overall.SelectedRows Is Nothing Then
            Exit Sub
        End If
        ' A null first cell (the premise number) cancels the copy and leaves the dialog open.
        If IsDBNull(gdv_overall.SelectedCells.Item(0).Value) Then
            Exit Sub
        End If
        ' Every field starts as an empty string, so a null cell leaves that field blank on
        ' ViewandQA instead of failing the string conversion.
        Dim SiteID As String = ""
        Dim PremiseNo As String = ""
        Dim CityName As String = ""
        Dim CountyName As String = ""
        Dim TownshipName As String = ""
        Dim StreetNo As String = ""
        Dim StreetName As String = ""
        Dim Suffix As String = ""
        Dim Type As String = ""
        Dim APT As String = ""
        Dim BLVD As String = ""
        Dim Development As String = ""
        Dim SUITE As String = ""
        Dim LOT As String = ""
        Dim Section As String = ""
        Dim LocDescription As String = ""
        Dim LOA As String = ""
        Dim OperatingArea As String = ""
        Dim ZipCode As String = ""
        Dim TaxDistrict As String = ""
        Dim RuralRoute As String = ""
        Dim Sub1 As String = ""
        Dim Prefix As String = ""
        Dim GridCode As String = ""
        ' Cell 0 needs no null test here because the guard above already exits on null.
        PremiseNo = gdv_overall.SelectedCells.Item(0).Value
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(1).Value)) Then
            CityName = gdv_overall.SelectedCells.Item(1).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(2).Value)) Then
            StreetNo = gdv_overall.SelectedCells.Item(2).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(3).Value)) Then
            Sub1 = gdv_overall.SelectedCells.Item(3).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(4).Value)) Then
            Prefix = gdv_overall.SelectedCells.Item(4).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(5).Value)) Then
            StreetName = gdv_overall.SelectedCells.Item(5).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(6).Value)) Then
            APT = gdv_overall.SelectedCells.Item(6).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(7).Value)) Then
            BLVD = gdv_overall.SelectedCells.Item(7).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(8).Value)) Then
            SUITE = gdv_overall.SelectedCells.Item(8).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(9).Value)) Then
            LOT = gdv_overall.SelectedCells.Item(9).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(10).Value)) Then
            Suffix = gdv_overall.SelectedCells.Item(10).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(11).Value)) Then
            Type = gdv_overall.SelectedCells.Item(11).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(12).Value)) Then
            ZipCode = gdv_overall.SelectedCells.Item(12).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(13).Value)) Then
            CountyName = gdv_overall.SelectedCells.Item(13).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(14).Value)) Then
            Section = gdv_overall.SelectedCells.Item(14).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(15).Value)) Then
            RuralRoute = gdv_overall.SelectedCells.Item(15).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(16).Value)) Then
            GridCode = gdv_overall.SelectedCells.Item(16).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(17).Value)) Then
            TaxDistrict = gdv_overall.SelectedCells.Item(17).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(18).Value)) Then
            Development = gdv_overall.SelectedCells.Item(18).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(19).Value)) Then
            LOA = gdv_overall.SelectedCells.Item(19).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(20).Value)) Then
            OperatingArea = gdv_overall.SelectedCells.Item(20).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(21).Value)) Then
            TownshipName = gdv_overall.SelectedCells.Item(21).Value
        End If
        If (Not IsDBNull(gdv_overall.SelectedCells.Item(22).Value)) Then
            SiteID = gdv_overall.SelectedCells.Item(22).Value
        End If
        LocDescription = APT & " " & BLVD & " " & SUITE & " " & LOT
        If LocDescription = " " Then
        Else

        End If
        Dim cmbtext As String
        ' ViewandQA's form type decides which set of fields receives the address.
        cmbtext = ViewandQA.cmb_formtype.Text.Trim
        ' The form type is compared exactly after trimming. Any value other than the two below
        ' copies nothing, yet the dialog still closes.
        If cmbtext = "Service Record" Then
            ViewandQA.txt_StreetNo.Text = StreetNo
            ViewandQA.ddl_Sub1.Text = Sub1
            ViewandQA.ddl_Prefix.Text = Prefix
            ViewandQA.ddl_StreetName.Text = StreetName
            ViewandQA.ddl_suffix.Text = Suffix
            ViewandQA.ddl_Type.Text = Type
            ViewandQA.ddl_CityName.Text = CityName
            ViewandQA.ddl_TownshipName.Text = TownshipName
            ViewandQA.txt_PremiseNo.Text = PremiseNo
            ViewandQA.txt_APT.Text = APT
            ViewandQA.txt_BLVD.Text = BLVD
            ViewandQA.txt_SUITE.Text = SUITE
            ViewandQA.txt_LOT.Text = LOT
            ViewandQA.ddl_CountyName.Text = CountyName
            ViewandQA.txt_RuralRoute.Text = RuralRoute
            ViewandQA.txt_GridCode.Text = GridCode
            ViewandQA.txt_zipcode.Text = ZipCode
            ViewandQA.txt_TaxDistrict.Text = TaxDistrict
            ViewandQA.ddl_LOA.Text = LOA
            ViewandQA.txt_Development.Text = Development
            ViewandQA.txt_SiteID.Text = SiteID
        ElseIf cmbtext = "Service Record-2" Then
            ViewandQA.txt_StreetNo2.Text = StreetNo
            ViewandQA.ddl_Sub1_2.Text = Sub1
            ViewandQA.ddl_Prefix2.Text = Prefix
            ViewandQA.ddl_StreetName2.Text = StreetName
            ViewandQA.ddl_suffix2.Text = Suffix
            ViewandQA.ddl_Type2.Text = Type
            ViewandQA.ddl_CityName2.Text = CityName
            ViewandQA.ddl_TownshipName2.Text = TownshipName
            ViewandQA.txt_PremiseNo2.Text = PremiseNo
            ViewandQA.txt_APT2.Text = APT
            ViewandQA.txt_BLVD2.Text = BLVD
            ViewandQA.txt_SUITE2.Text = SUITE
            ViewandQA.txt_LOT2.Text = LOT
            ViewandQA.ddl_CountyName2.Text = CountyName
            ViewandQA.txt_RuralRoute2.Text = RuralRoute
            ViewandQA.txt_GridCode2.Text = GridCode
            ViewandQA.txt_zipcode2.Text = ZipCode
            ViewandQA.txt_TaxDistrict2.Text = TaxDistrict
            ViewandQA.txt_Development2.Text = Development
            ViewandQA.ddl_LOA2.Text = LOA
            ViewandQA.txt_OperatingArea2.Text = LOA
            ViewandQA.txt_LOCdescription2.Text = OperatingArea
            ViewandQA.txt_SiteID2.Text = SiteID
            ' Focus moves to the second county field only after every value in this set has been
            ' written.
            ViewandQA.ddl_CountyName2.Focus()


        End If
        ' Closing follows either branch, so a double-click on a row with a premise number always
        ' ends the dialog.
        Me.Close()

    End Sub
End Class
End Namespace
