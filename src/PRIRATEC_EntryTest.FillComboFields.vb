' Fills the form's lookup combo boxes from stored procedures on the shared connection conn.
' Fill_All_ComboBoxes looks at the trimmed form-type text and picks one of two parallel sets of
' controls, either the plain ones or the ones ending in "2". It calls Fill_ComboFields once per
' control with a procedure name. Fill_ComboFields runs that procedure through the shared cmd field
' and binds the first result table to the combo box. It opens the connection if needed and closes
' it again after each call.
Imports System.Data.SqlClient

Namespace Service_Order_DRATAVIO
Partial Public Class PRIRATEC_EntryTest
    Inherits System.Windows.Forms.Form

    Private Sub Fill_All_ComboBoxes()
        ' Only the exact trimmed texts "Service Record" and "Service Record-2" load anything; any
        ' other form type leaves every combo box unchanged.
        If cmb_formtype.Text.Trim() = "Service Record" Then
            Fill_ComboFields(ddl_Sub1,  "SO_FrmQaADDR_PREFIX_1")
            Fill_ComboFields(ddl_Prefix,  "SO_FrmQaADDR_PREFIX_2")
            Fill_ComboFields(ddl_suffix,  "SO_FrmQaADDR_SUFFIX_CD")
            Fill_ComboFields(ddl_Type,  "SO_FrmQaSTREET_SUFFIX_CD")

            ' This shared procedure is the only one that gets a parameter, and Fill_ComboFields
            ' adds it by matching this control's name.
            Fill_ComboFields(ddl_CityName, "SO_frmQaGetcombovalue")
            Fill_ComboFields(ddl_TypeService,  "SO_FrmqafillComboServiceCardType")
            Fill_ComboFields(ddl_CountyName,  "SO_FrmqafillComboCOUNTY")
            Fill_ComboFields(ddl_TownshipName,  "SO_FrmqafillComboTOWN_NM")

            Fill_ComboFields(ddl_SubDiv,  "SO_FrmqafillComboSUBDIVISION")
            Fill_ComboFields(ddl_LOA,  "SO_FrmqafillComboLOA")
            Fill_ComboFields(ddl_MaterialType,  "SO_FrmqafillComboMaterialType")

            Fill_ComboFields(ddl_RiserType,  "SO_FrmqafillComboRiserType")
            Fill_ComboFields(ddl_Status,  "SO_FrmqafillComboStatus")
            Fill_ComboFields(ddl_MaterialSize,  "SO_FrmqafillComboPipeSize")
            Fill_ComboFields(ddl_EFV,  "SO_FrmqafillComboEFV")

            Fill_ComboFields(ddl_STUB,  "SO_FrmqafillComboSTUB")
            Fill_ComboFields(ddl_ServiceSketch,  "SO_FrmqafillComboSKETCH")
            Fill_ComboFields(ddl_MAIN_SIZE,  "SO_FrmqafillCombomainSize")
            Fill_ComboFields(ddl_MAIN_TYPE,  "SO_FrmqafillComboMainType")

        ElseIf (cmb_formtype.Text.Trim() = "Service Record-2") Then

            ' Same procedures in the same order as the first branch, bound to the second set of
            ' controls.
            Fill_ComboFields(ddl_Sub1_2,  "SO_FrmQaADDR_PREFIX_1")
            Fill_ComboFields(ddl_Prefix2,  "SO_FrmQaADDR_PREFIX_2")
            Fill_ComboFields(ddl_suffix2,  "SO_FrmQaADDR_SUFFIX_CD")
            Fill_ComboFields(ddl_Type2,  "SO_FrmQaSTREET_SUFFIX_CD")

            Fill_ComboFields(ddl_CityName2, "SO_frmQaGetcombovalue")
            Fill_ComboFields(ddl_TypeService2,  "SO_FrmqafillComboServiceCardType")
            Fill_ComboFields(ddl_CountyName2,  "SO_FrmqafillComboCOUNTY")
            Fill_ComboFields(ddl_TownshipName2,  "SO_FrmqafillComboTOWN_NM")

            Fill_ComboFields(ddl_SubDiv2,  "SO_FrmqafillComboSUBDIVISION")
            Fill_ComboFields(ddl_LOA2,  "SO_FrmqafillComboLOA")
            Fill_ComboFields(ddl_MaterialType2,  "SO_FrmqafillComboMaterialType")

            Fill_ComboFields(ddl_RiserType2,  "SO_FrmqafillComboRiserType")
            Fill_ComboFields(ddl_Status2,  "SO_FrmqafillComboStatus")
            Fill_ComboFields(ddl_MaterialSize2,  "SO_FrmqafillComboPipeSize")
            Fill_ComboFields(ddl_EFV2,  "SO_FrmqafillComboEFV")

            Fill_ComboFields(ddl_STUB2,  "SO_FrmqafillComboSTUB")
            Fill_ComboFields(ddl_ServiceSketch2,  "SO_FrmqafillComboSKETCH")
            Fill_ComboFields(ddl_MAIN_SIZE2,  "SO_FrmqafillCombomainSize")
            Fill_ComboFields(ddl_MAIN_TYPE2,  "SO_FrmqafillComboMainType")
        End If
    End Sub

    Private Sub Fill_ComboFields(ByVal comboField As ComboBox, ByVal cmdText As String)
        cmd = Nothing
        Try
            cmd = New SqlCommand(cmdText, conn)
            cmd.CommandType = CommandType.StoredProcedure
            ' @stypes is added only when the control name matches the active form type. For
            ' example, under "Service Record", ddl_CityName sends @stypes = "CITY", while
            ' ddl_CityName2 would send no parameter.
            If cmdText = "SO_frmQaGetcombovalue" Then
                If cmb_formtype.Text.Trim() = "Service Record" Then
                    If comboField.Name = "ddl_CityName" Then
                        cmd.Parameters.AddWithValue("@stypes", "CITY")
                    End If
                ElseIf (cmb_formtype.Text.Trim() = "Service Record-2") Then
                    If comboField.Name = "ddl_CityName2" Then
                        cmd.Parameters.AddWithValue("@stypes", "CITY")
                    End If
                End If
            End If

            ' A connection found already open is reused, but the Finally block still closes it.
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            Dim da As SqlDataAdapter
            Dim dsDataReader As New DataSet
            dsDataReader.Tables.Clear()

            da = New SqlDataAdapter(cmd)
            da.Fill(dsDataReader)

            ' If the procedure returns no result set, Tables(0) throws, and the Catch block
            ' reports it.
            comboField.DataSource = dsDataReader.Tables(0)
            ' Both members use column t_values, so SelectedValue is the same as the text shown.
            comboField.DisplayMember = "t_values"
            comboField.ValueMember = "t_values"
            ' Setting -1 clears the first row that binding selects by itself, so the combo starts
            ' empty.
            comboField.SelectedIndex = -1

        Catch ex As Exception
            ' The error is shown and not rethrown, so Fill_All_ComboBoxes goes on to fill the next
            ' combo box.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' close the connection
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            cmd = Nothing
        End Try
    End Sub

End Class
End Namespace
