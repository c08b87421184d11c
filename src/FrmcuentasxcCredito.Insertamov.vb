Imports MySql.Data.MySqlClient

Partial Public Class FrmcuentasxcCredito
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records one credit movement on the voucher open in Frmcomprobante. It first computes the
    ''' term in days, then creates the voucher header if the voucher list is empty, inserts the
    ''' movement, and finally reloads the voucher's lines and totals.
    ''' </summary>
    Private Sub Insertamov()

        ' dato3 is the number of days per period for the chosen ComboBox2 index. Indexes 3 and 4
        ' are handled by date arithmetic below. Any index not matched here, including -1 when
        ' nothing is selected, leaves dato3 at 0.
        Dim dato3 As Integer
        Dim resultado As String
        If ComboBox2.SelectedIndex = 0 Then
            dato3 = 1
        End If
        If ComboBox2.SelectedIndex = 1 Then
            dato3 = 7
        End If
        If ComboBox2.SelectedIndex = 2 Then
            dato3 = 15
        End If
        If ComboBox2.SelectedIndex = 4 Then
            dato3 = 365
        End If
        If ComboBox2.SelectedIndex = 5 Then
            dato3 = 1
        End If
        If ComboBox2.SelectedIndex = 6 Then
            dato3 = 14
        End If
        If ComboBox2.SelectedIndex = 7 Then
            dato3 = 28
        End If
        If ComboBox2.SelectedIndex = 8 Then
            dato3 = 90
        End If

        If ComboBox2.SelectedIndex = 9 Then
            dato3 = 180
        End If
        Dim dato As Date

        Dim dias As Integer
        Dim dato2 As Integer
        ' Index 3 takes the term directly as the days between the operation date and the due date.
        ' For example, 1 March to 31 March gives 30.
        If ComboBox2.SelectedIndex = 3 Then
            dato2 = TextBox3.Text
            dato = DateTimePicker2.Value
            MsgBox(dato)
            dias = DateDiff(DateInterval.Day, DateTimePicker1.Value, dato)

        Else
            ' Index 4 counts calendar years rather than multiplying by 365, so leap days are
            ' included. For example, 2 years from 1 January 2023 ends on 1 January 2025, which
            ' gives 731 days.
            If ComboBox2.SelectedIndex = 4 Then
                dato2 = TextBox3.Text
                dato = DateTimePicker1.Value.AddYears(dato2)
                dias = DateDiff(DateInterval.Day, DateTimePicker1.Value, dato)
            Else
                ' All other indexes multiply the period count by the days per period. For example,
                ' 3 periods at index 2 give 3 × 15 = 45 days. An unmatched index gives 0. TextBox3
                ' must hold a number or the implicit conversion throws.
                dias = TextBox3.Text * dato3
                dato2 = TextBox3.Text
                dato = DateTimePicker1.Value.AddDays(dias).ToString("yyyy-MM-dd")
            End If

        End If

        conectarh.Open()
        Try
            ' An empty line list means the voucher has no header row yet. The header is created and
            ' numbered here, before the first movement can refer to it.
            If Frmcomprobante.ListView1.Items.Count = 0 Then
                resultado = ""
                Dim SQLh As String
                ' The next number comes from the document type row for the selected ListBox1 value and
                ' the voucher's document type. codigo is the prefix used later to build the related
                ' document text.
                SQLh = "SELECT consec,codigo FROM tbltipodoc WHERE idempresa=@idempresa And id=@id"
                Dim comandoh As New MySqlCommand(SQLh, conectarh)
                comandoh.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
                comandoh.Parameters.AddWithValue("@id", Convert.ToString(Frmcomprobante.ComboBox1.SelectedValue))
                Dim lectorh As MySqlDataReader
                Dim consecutivo As String
                Dim conse As Integer
                lectorh = comandoh.ExecuteReader()

                If lectorh.HasRows = True Then
                    lectorh.Read()
                    consecutivo = lectorh.GetString("consec")
                    resultado = lectorh.GetString("codigo")
                    ' An empty stored sequence starts at 1; otherwise it is incremented. For example,
                    ' a stored 42 becomes 43.
                    If consecutivo = "" Then
                        conse = 1
                    Else
                        conse = CInt(consecutivo) + 1
                    End If

                Else
                    ' With no matching document type row, numbering starts at 1 and resultado stays
                    ' empty. The later UPDATE then changes no rows.
                    conse = "1"

                End If

                comandoh.Dispose()
                ' The sequence is padded to ten digits. For example, 43 becomes 0000000043.
                Dim conseo As String = Format(conse, "0000000000")

                ' The reader must be released before comandoi runs on the same connection, because
                ' MySQL Connector/NET allows only one open reader per connection.
                lectorh.Dispose()

                Dim SQLi As String
                ' idempresa is written as the literal 1. The ListBox1 value used as idempresa in the
                ' lookup above is stored here as idsucursal.
                SQLi = "INSERT INTO tblcomprobante(idempresa, idsucursal, codigo,fecha,concepto,elabora,tipodoc,tcd)" & "values(1,@idsucursal,@codigo,@fecha,@concepto,@elabora,@tipodoc,@tcd)"
                Dim comandoi As New MySqlCommand(SQLi, conectarh)
                comandoi.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
                comandoi.Parameters.AddWithValue("@codigo", conseo)
                comandoi.Parameters.AddWithValue("@fecha", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                comandoi.Parameters.AddWithValue("@concepto", Frmcomprobante.TextBox3.Text)
                comandoi.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
                comandoi.Parameters.AddWithValue("@tipodoc", Convert.ToString(Frmcomprobante.ComboBox1.SelectedValue))
                comandoi.Parameters.AddWithValue("@tcd", Frmcomprobante.TextBox2.Text)

                comandoi.ExecuteNonQuery()
                comandoh.Dispose()

                Frmcomprobante.TextBox1.Text = conseo
                Frmcomprobante.TextBox12.Text = resultado
                Dim SQLm As String
                ' The new header's id is taken as the highest id for this branch and user.
                ' Frmcomprobante.TextBox9 receives it, and every movement insert and the line reload
                ' use it as idcd.
                SQLm = "SELECT MAX(id) as id from tblcomprobante where idsucursal=@idsucursal And elabora=@elabora"
                Dim comandom As New MySqlCommand(SQLm, conectarh)
                comandom.Parameters.AddWithValue("@idsucursal", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
                comandom.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)

                Dim lectorm As MySqlDataReader
                lectorm = comandom.ExecuteReader()
                If lectorm.HasRows = True Then
                    lectorm.Read()
                    Frmcomprobante.TextBox9.Text = lectorm.GetString("id")
                End If
                ' The reader is closed before the sequence UPDATE reuses the connection.
                lectorm.Close()
                comandom.Dispose()
                Dim SQLu As String
                ' The sequence is written back only after the header has been inserted. It stores the
                ' same number that was just used, so the next voucher of this type gets the next
                ' value.
                SQLu = "UPDATE tbltipodoc set consec=@consec where idempresa=@idempresa And id=@id"
                Frmcomprobante.TextBox13.Text = SQLu & " " & SQLh

                Dim comandou As New MySqlCommand(SQLu, conectarh)
                comandou.Parameters.AddWithValue("@consec", conse)
                comandou.Parameters.AddWithValue("@idempresa", Convert.ToString(frmselesucur.ListBox1.SelectedValue))
                comandou.Parameters.AddWithValue("@id", Convert.ToString(Frmcomprobante.ComboBox1.SelectedValue))
                comandou.ExecuteNonQuery()
                comandou.Dispose()
                Dim debe1 As Double
                Dim haber1 As Double
                Dim debe2 As Double
                Dim haber2 As Double
                ' The exchange rate comes from the voucher form's TextBox2. Its Debe and Haber inputs
                ' are TextBox5 and TextBox6.
                Dim tc As Double = Frmcomprobante.TextBox2.Text

                ' When the voucher's ComboBox2 value is 0, the entered amounts are Debe and Haber, and
                ' DebeD and HaberD are the amounts divided by the rate. For example, 700 at rate 35
                ' gives 20.00.
                If (Frmcomprobante.ComboBox2.SelectedValue = 0) Then
                    debe1 = Frmcomprobante.TextBox5.Text
                    haber1 = Frmcomprobante.TextBox6.Text
                    debe2 = Frmcomprobante.TextBox5.Text / Frmcomprobante.TextBox2.Text
                    haber2 = Frmcomprobante.TextBox6.Text / Frmcomprobante.TextBox2.Text
                    ' Round-tripping through a two-decimal string rounds the derived amount. For
                    ' example, 100 / 3 = 33.333… is stored as 33.33.
                    debe2 = debe2.ToString("##,##0.00")
                    haber2 = haber2.ToString("##,##0.00")

                Else
                    ' Otherwise the entered amounts are DebeD and HaberD, and Debe and Haber are the
                    ' amounts multiplied by the rate. For example, 20 × 35 = 700.00.
                    debe2 = Frmcomprobante.TextBox5.Text
                    haber2 = Frmcomprobante.TextBox6.Text
                    debe1 = debe2 * tc
                    haber1 = haber2 * tc
                    debe1 = debe1.ToString("##,##0.00")
                    haber1 = haber1.ToString("##,##0.00")
                End If

                ' The related document text is the type prefix followed by the padded number. For
                ' example, prefix AB and 43 give AB0000000043.
                resultado = resultado & conseo
                Dim SQLmov As String
                ' moneda is always stored as '0'. fpago stores the frequency index and plazo stores
                ' the days computed above. The due date is taken from DateTimePicker2 as yyyy-MM-dd.
                SQLmov = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, fpago, tasa, mora, benefi,docrelac, ahcta,mantval,otros,fondo,actividad,destino,rubro,vence,plazo,frecuencia,fechaop,promotor,tipocartera,situacion,plazos,periori,moneda)" & "values(@idcd,@idcta,@Debe,@Haber,@DebeD,@HaberD,@fpago,@tasa,@mora,@benefi,@docrelac,@ahcta,@mantval,@otros,@fondo,@actividad,@destino,@rubro,@vence,@plazo,@frecuencia,@fechaop,@promotor,@tipocartera,@situacion,@plazos,@periori,'0')"
                Dim comandomov As New MySqlCommand(SQLmov, conectarh)
                comandomov.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
                comandomov.Parameters.AddWithValue("@idcta", Frmcomprobante.TextBox7.Text)
                comandomov.Parameters.AddWithValue("@Debe", CStr(debe1))
                comandomov.Parameters.AddWithValue("@Haber", CStr(haber1))
                comandomov.Parameters.AddWithValue("@DebeD", CStr(debe2))
                comandomov.Parameters.AddWithValue("@HaberD", CStr(haber2))
                comandomov.Parameters.AddWithValue("@fpago", CStr(ComboBox2.SelectedIndex))
                comandomov.Parameters.AddWithValue("@tasa", TextBox4.Text)
                comandomov.Parameters.AddWithValue("@mora", TextBox5.Text)
                comandomov.Parameters.AddWithValue("@benefi", TextBox8.Text)
                comandomov.Parameters.AddWithValue("@docrelac", resultado)
                comandomov.Parameters.AddWithValue("@ahcta", resultado)
                comandomov.Parameters.AddWithValue("@mantval", Convert.ToString(ComboBox3.SelectedValue))
                comandomov.Parameters.AddWithValue("@otros", TextBox6.Text)
                comandomov.Parameters.AddWithValue("@fondo", Convert.ToString(ComboBox6.SelectedValue))
                comandomov.Parameters.AddWithValue("@actividad", Convert.ToString(ComboBox7.SelectedValue))
                comandomov.Parameters.AddWithValue("@destino", Convert.ToString(ComboBox8.SelectedValue))
                comandomov.Parameters.AddWithValue("@rubro", Convert.ToString(ComboBox9.SelectedValue))
                comandomov.Parameters.AddWithValue("@vence", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                comandomov.Parameters.AddWithValue("@plazo", CStr(dias))
                comandomov.Parameters.AddWithValue("@frecuencia", TextBox3.Text)
                comandomov.Parameters.AddWithValue("@fechaop", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                ' promotor receives the ComboBox8 value, the same value sent as destino. periori
                ' receives TextBox8, the same text sent as benefi.
                comandomov.Parameters.AddWithValue("@promotor", Convert.ToString(ComboBox8.SelectedValue))
                comandomov.Parameters.AddWithValue("@tipocartera", Convert.ToString(ComboBox5.SelectedValue))
                comandomov.Parameters.AddWithValue("@situacion", Convert.ToString(ComboBox12.SelectedValue))
                comandomov.Parameters.AddWithValue("@plazos", Convert.ToString(ComboBox13.SelectedValue))
                comandomov.Parameters.AddWithValue("@periori", TextBox8.Text)

                comandomov.ExecuteNonQuery()
                comandomov.Dispose()
            Else
                Dim debe3 As Double
                Dim haber3 As Double
                Dim debe4 As Double
                Dim haber4 As Double
                ' As in the creation branch, the rate is the voucher's, and the amounts come from the
                ' voucher form's TextBox5 and TextBox6.
                Dim tc2 As Double = Frmcomprobante.TextBox2.Text

                ' The same split as in the creation branch applies. A value of 0 divides the entered
                ' amounts by the rate to get DebeD and HaberD; any other value multiplies to get Debe
                ' and Haber. Both derived pairs are rounded to two decimals.
                If (Frmcomprobante.ComboBox2.SelectedValue = 0) Then
                    debe3 = Frmcomprobante.TextBox5.Text
                    haber3 = Frmcomprobante.TextBox6.Text
                    debe4 = Frmcomprobante.TextBox5.Text / Frmcomprobante.TextBox2.Text
                    haber4 = Frmcomprobante.TextBox6.Text / Frmcomprobante.TextBox2.Text
                    debe4 = debe4.ToString("##,##0.00")
                    haber4 = haber4.ToString("##,##0.00")

                Else
                    debe4 = Frmcomprobante.TextBox5.Text
                    haber4 = Frmcomprobante.TextBox6.Text
                    debe3 = debe4 * tc2
                    haber3 = haber4 * tc2
                    debe3 = debe3.ToString("##,##0.00")
                    haber3 = haber3.ToString("##,##0.00")
                End If

                Dim docrelac As String = Frmcomprobante.TextBox12.Text & Frmcomprobante.TextBox1.Text
                Dim SQLmov2 As String
                SQLmov2 = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, fpago, tasa, mora, benefi,docrelac, ahcta,mantval,otros,fondo,actividad,destino,rubro,vence,plazo,frecuencia,fechaop,promotor,tipocartera,situacion,plazos,periori,moneda)" & "values(@idcd,@idcta,@Debe,@Haber,@DebeD,@HaberD,@fpago,@tasa,@mora,@benefi,@docrelac,@ahcta,@mantval,@otros,@fondo,@actividad,@destino,@rubro,@vence,@plazo,@frecuencia,@fechaop,@promotor,@tipocartera,@situacion,@plazos,@periori,'0')"
                Dim comandomov2 As New MySqlCommand(SQLmov2, conectarh)
                comandomov2.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
                comandomov2.Parameters.AddWithValue("@idcta", Frmcomprobante.TextBox7.Text)
                comandomov2.Parameters.AddWithValue("@Debe", CStr(debe3))
                comandomov2.Parameters.AddWithValue("@Haber", CStr(haber3))
                comandomov2.Parameters.AddWithValue("@DebeD", CStr(debe4))
                comandomov2.Parameters.AddWithValue("@HaberD", CStr(haber4))
                comandomov2.Parameters.AddWithValue("@fpago", CStr(ComboBox2.SelectedIndex))
                comandomov2.Parameters.AddWithValue("@tasa", TextBox4.Text)
                comandomov2.Parameters.AddWithValue("@mora", TextBox5.Text)
                comandomov2.Parameters.AddWithValue("@benefi", TextBox8.Text)
                comandomov2.Parameters.AddWithValue("@docrelac", docrelac)
                comandomov2.Parameters.AddWithValue("@ahcta", docrelac)
                comandomov2.Parameters.AddWithValue("@mantval", Convert.ToString(ComboBox3.SelectedValue))
                comandomov2.Parameters.AddWithValue("@otros", TextBox6.Text)
                comandomov2.Parameters.AddWithValue("@fondo", Convert.ToString(ComboBox6.SelectedValue))
                comandomov2.Parameters.AddWithValue("@actividad", Convert.ToString(ComboBox7.SelectedValue))
                comandomov2.Parameters.AddWithValue("@destino", Convert.ToString(ComboBox8.SelectedValue))
                comandomov2.Parameters.AddWithValue("@rubro", Convert.ToString(ComboBox9.SelectedValue))
                comandomov2.Parameters.AddWithValue("@vence", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
                comandomov2.Parameters.AddWithValue("@plazo", CStr(dias))
                comandomov2.Parameters.AddWithValue("@frecuencia", TextBox3.Text)
                comandomov2.Parameters.AddWithValue("@fechaop", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
                comandomov2.Parameters.AddWithValue("@promotor", Convert.ToString(ComboBox8.SelectedValue))
                comandomov2.Parameters.AddWithValue("@tipocartera", Convert.ToString(ComboBox5.SelectedValue))
                comandomov2.Parameters.AddWithValue("@situacion", Convert.ToString(ComboBox12.SelectedValue))
                comandomov2.Parameters.AddWithValue("@plazos", Convert.ToString(ComboBox13.SelectedValue))
                comandomov2.Parameters.AddWithValue("@periori", TextBox8.Text)

                comandomov2.ExecuteNonQuery()
            End If

            ' The list is cleared and rebuilt from the database so that it shows every movement of the
            ' voucher, not only the one just inserted.
            Frmcomprobante.ListView1.Items.Clear()

            Dim SQLh2 As String
            Dim dTables2 As DataTable
            Dim sql2 As MySqlDataAdapter
            Dim item As ListViewItem

            ' The inner join on tblobjetodegastos lists only movements whose idcta matches an account
            ' row. The left join keeps movements that have no matching beneficiary.
            SQLh2 = "SELECT tblmovimientos.id, tblobjetodegastos.codigo as codcta,tblobjetodegastos.descripcion as cta, Debe,Haber,DebeD,HaberD,concat(tblbeneficiarios.codigo,' ',razonsocial) as razonsocial, ahcta,idcta from tblmovimientos JOIN tblobjetodegastos ON tblobjetodegastos.idobjgast=tblmovimientos.idcta LEFT JOIN tblbeneficiarios ON tblbeneficiarios.id=tblmovimientos.benefi where idcd=@idcd"
            sql2 = New MySqlDataAdapter(SQLh2, conectarh)
            sql2.SelectCommand.Parameters.AddWithValue("@idcd", Frmcomprobante.TextBox9.Text)
            dTables2 = New DataTable
            sql2.Fill(dTables2)
            Dim i2 As Integer = -1

            Dim total1 As Double
            Dim total2 As Double
            For Each Dr2 As DataRow In dTables2.Rows
                i2 += 1
                item = New ListViewItem(Dr2("id").ToString)
                item.SubItems.Add(Dr2("codcta").ToString)
                Dim conca As String
                ' The description column joins the account name, the beneficiary code and name, and
                ' ahcta, separated by " - ".
                conca = Dr2("cta") & " - " & Dr2("razonsocial") & " - " & Dr2("ahcta")
                item.SubItems.Add(conca)

                ' Only the Debe and Haber amounts are shown, with two decimals. The last column
                ' carries idcta.
                item.SubItems.Add(Format(Dr2("Debe"), "##,##0.00"))
                item.SubItems.Add(Format(Dr2("Haber"), "##,##0.00"))
                item.SubItems.Add(Dr2("idcta"))

                Frmcomprobante.ListView1.Items.Add(item)
                ' Each amount is converted to text and back to Double for the running totals.
                total1 += Dr2("Debe").ToString
                total2 += Dr2("Haber").ToString
            Next
            Frmcomprobante.Label16.Text = total1.ToString("##,##0.00")
            Frmcomprobante.Label17.Text = total2.ToString("##,##0.00")
            ' A nonzero difference of debits minus credits is reported. For example, 700 against 650
            ' shows "Hay una diferencia de 50.00". A balanced voucher clears the label.
            If Math.Round(total1 - total2, 2) = 0 Then
                Frmcomprobante.Label18.Text = ""
            Else
                Frmcomprobante.Label18.Text = "Hay una diferencia de " + (total1 - total2).ToString("##,##0.00")
            End If


            sql2.Dispose()
        Finally
                conectarh.Close()
        End Try
    End Sub
End Class
