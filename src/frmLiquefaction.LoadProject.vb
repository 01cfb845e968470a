' Fills the liquefaction form from the database for the project in ProjectID. The method reads the
' project's master record into thisProject and the input controls, then fills the soil-layer grid
' and the SPT grid from two further queries. It then refreshes the caption. All three readers run
' over the shared Peysanj4_CNN connection, which is closed after each one and again on failure.
Imports System.Data.OleDb
Imports NovoTools

Partial Public Class frmLiquefaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the charts first. If there is no master row, the controls keep their earlier values,
    ''' but both grids are still refilled.
    ''' </summary>
    Private Sub LoadProjectData()

        Try
            ClearCharts()

            ' The three queries are built by appending ProjectID to fixed text and kept in
            ' form-level fields.
            strMaster = StringDecoder.GetString(15598) & ProjectID
            strDetail = StringDecoder.GetString(15682) & ProjectID
            strSPT = StringDecoder.GetString(15770) & ProjectID & StringDecoder.GetString(15852)

            Dim dr As OleDbDataReader = DB_GetRecords(strMaster)
            If dr.HasRows Then

                dr.Read()

                With thisProject
                    ' These four columns are assigned without a DBNull check, so a null here
                    ' raises an exception that goes to the Catch below.
                    .JobTitle = dr(StringDecoder.GetString(1706))
                    .Client = dr(StringDecoder.GetString(1720))
                    .Address = dr(StringDecoder.GetString(1736))
                    .JobCode = dr(StringDecoder.GetString(1756))
                    ' A DBNull in these optional columns becomes an empty string.
                    .CalculatedBy = IIf(IsDBNull(dr(StringDecoder.GetString(1768))), "", dr(StringDecoder.GetString(1768)))
                    .CheckedBy = IIf(IsDBNull(dr(StringDecoder.GetString(1784))), "", dr(StringDecoder.GetString(1784)))
                    .Remarks = IIf(IsDBNull(dr(StringDecoder.GetString(1798))), "", dr(StringDecoder.GetString(1798)))
                End With


                txtGWL.Text = dr(StringDecoder.GetString(1920))

                txtPGA.Text = dr(StringDecoder.GetString(15878))
                cmbMethod.SelectedIndex = dr(StringDecoder.GetString(15888))


                txtMinSF.Text = dr(StringDecoder.GetString(15904))
                ' Defaults are used when the column is null: 7 here and list index 0 on the next
                ' line.
                txtM.Text = IIf(IsDBNull(dr(StringDecoder.GetString(15918))), 7, dr(StringDecoder.GetString(15918)))
                cmbMSF.SelectedIndex = IIf(IsDBNull(dr(StringDecoder.GetString(15928))), 0, dr(StringDecoder.GetString(15928)))

                ' Null leaves free face unchecked, so slope is selected. A stored 0 selects free
                ' face, and any other number selects slope.
                optFreeFace.Checked = IIf(IsDBNull(dr(StringDecoder.GetString(15950))), False, IIf(dr(StringDecoder.GetString(15950)) = 0, True, False))
                optSlope.Checked = Not optFreeFace.Checked

                ' A null value shows the default 0.5.
                txtDispParam.Text = IIf(IsDBNull(dr(StringDecoder.GetString(15972))), 0.5, dr(StringDecoder.GetString(15972)))

                ' Only 0, 1 and 2 change the selection; any other value leaves the radio buttons
                ' as they were.
                Select Case Val(dr(StringDecoder.GetString(15996)))
                    Case 0 : optSPT.Checked = True
                    Case 1 : optVs.Checked = True
                    Case 2 : optBPT.Checked = True
                End Select

            End If
            dr.Close()

            ' Closing here means no reader stays open on the connection when the next query runs.
            Peysanj4_CNN.Close()

            dr = DB_GetRecords(StringDecoder.GetString(16026) & ProjectID)
            With dgSoilLayers
                ' As in the SPT grid below, records fill the last row, starting at row 1; the spare
                ' row is removed after the loop.
                .Rows.Count = 2

                Do While dr.Read

                    .SetData(.Rows.Count - 1, StringDecoder.GetString(2040), dr(StringDecoder.GetString(2040)))
                    ' One column minus another, rounded to two decimals; for example, 7.456 and
                    ' 3.2 give 4.26.
                    .SetData(.Rows.Count - 1, StringDecoder.GetString(2090), Math.Round(dr(StringDecoder.GetString(2098)) - dr(StringDecoder.GetString(2106)), 2))
                    .SetData(.Rows.Count - 1, StringDecoder.GetString(2106), dr(StringDecoder.GetString(2106)))

                    .SetData(.Rows.Count - 1, StringDecoder.GetString(2098), dr(StringDecoder.GetString(2098)))

                    .SetData(.Rows.Count - 1, StringDecoder.GetString(2122), dr(StringDecoder.GetString(2122)))
                    .SetData(.Rows.Count - 1, StringDecoder.GetString(16114), dr(StringDecoder.GetString(16114)))
                    .SetData(.Rows.Count - 1, StringDecoder.GetString(16122), dr(StringDecoder.GetString(16122)))


                    .Rows.Count += 1
                Loop
                ' With three records the count goes from 2 to 5, and this brings it back to 4.
                ' With no records it drops to 1.
                .Rows.Count -= 1
            End With
            dr.Close()

            Peysanj4_CNN.Close()

            dr = DB_GetRecords(StringDecoder.GetString(16132) & ProjectID)
            With dgSPT
                .Rows.Count = 2

                Do While dr.Read
                    .SetData(.Rows.Count - 1, StringDecoder.GetString(16214), dr(StringDecoder.GetString(16214)))
                    ' The grid column and the reader column use different keys.
                    .SetData(.Rows.Count - 1, StringDecoder.GetString(16220), dr(StringDecoder.GetString(4494)))

                    .Rows.Count += 1
                Loop

                .Rows.Count -= 1
            End With
            dr.Close()

            Peysanj4_CNN.Close()

            ' The caption is updated only after every part has loaded without error.
            UpdateFormCaption()

        Catch ex As Exception
            ' Closing the shared connection also releases a reader left open by the failure.
            Peysanj4_CNN.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, StringDecoder.GetString(16230))
        End Try

    End Sub
End Class
