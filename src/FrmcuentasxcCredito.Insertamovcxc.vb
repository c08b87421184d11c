Imports MySql.Data.MySqlClient


Partial Public Class FrmcuentasxcCredito
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Registers a credit in one pass. It reads the amount, rate, installment count, exchange rate
    ''' and start date from the form, picks a period from ComboBox2, fills DataGridView2 with one
    ''' row per installment (number, due date, principal, interest, payment) and inserts a calendar
    ''' event for each. It then shows the totals, numbers and inserts a voucher, and posts a debit
    ''' and a credit row to tblmovimientos against it. tipocredito selects the interest method: 0
    ''' charges interest on the running balance, 1 charges the same interest every installment, 2
    ''' uses a level payment. Each step opens the shared connection conectarh, so it is expected
    ''' closed on entry.
    ''' </summary>
    Private Sub Insertamovcxc(tipocredito As Integer)
        Dim fp, fv As Date
        Dim dias, numcuotas, i, nodias As Integer
        Dim pa, montodolar As Double
        Dim TC As Double
        ' Text fields are converted to numbers implicitly, so a blank or non-numeric entry raises
        ' a conversion error before anything is written. TC divides the principal to give montodolar, the
        ' second-currency amount posted next to pa; for example, 12000 at 36.5 gives about 328.77.
        TC = txtTCambioColoc.Text
        Dim valorp As Double = TextBox2.Text
        pa = TextBox2.Text
        montodolar = pa / TC
        ' Every schedule loop runs For 0 To numcuotas - 1, so zero installments produce no rows
        ' and no events.
        numcuotas = TextBox3.Text
        ' cuotaq is the equal principal share used by methods 0 and 1, and cuota is pa times the
        ' rate percentage divided by the installment count. For example, 12000 at 12 over 12
        ' installments gives cuotaq 1000 and cuota 120.
        Dim cuotaq As Double = (pa) / numcuotas
        Dim cuota As Double = pa * (TextBox4.Text / 100) / numcuotas

        ' terminoC is the outstanding balance. Each installment subtracts its principal s only
        ' after t has been computed, because methods 0 and 2 charge interest on the balance before
        ' that installment.
        Dim terminoC As Double = pa

        ' a accumulates principal and total accumulates interest across all installments. Both
        ' feed the summary labels after the schedule.
        Dim a, s As Double
        Dim t As Double
        Dim total As Double = 0

        Dim fechainicio As Date
        ' fechainicio is advanced in place by the loops, while DateTimePicker1 keeps the original
        ' start used for fv, the voucher date and fechaop.
        fechainicio = DateTimePicker1.Value

        ' These fixed-day frequencies set dias for the final Else branch: index 0 is one day, 1 is
        ' seven, 2 is fifteen, 6 is fourteen and 7 is twenty-eight. Index 5 also gets 1 here, but
        ' its own branch below replaces dias with the days to the chosen due date.
        If ComboBox2.SelectedIndex = 0 Then
            dias = 1
        End If
        If ComboBox2.SelectedIndex = 1 Then
            dias = 7
        End If
        If ComboBox2.SelectedIndex = 2 Then
            dias = 15
        End If
        If ComboBox2.SelectedIndex = 5 Then
            dias = 1
        End If
        If ComboBox2.SelectedIndex = 6 Then
            dias = 14
        End If
        If ComboBox2.SelectedIndex = 7 Then
            dias = 28
        End If

        ' Index 3 steps one calendar month per installment. fv and nodias hold the maturity date
        ' and the total term in days, which are stored later as vence and plazo.
        If ComboBox2.SelectedIndex = 3 Then
            fv = DateAdd(DateInterval.Month, numcuotas, DateTimePicker1.Value)
            ' For example, 12 monthly installments starting in January give an fv one year later
            ' and a nodias of 365 or 366.
            nodias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fv)
            dias = nodias
            DataGridView2.Rows.Clear()

            ' pp is the level-payment annuity pa*r / (1 - (1+r)^-n) with monthly rate r = rate/12.
            ' For example, 12000 at 12 for 12 months gives r = 0.01 and pp of about 1066.19. It is
            ' computed for every method but used only by method 2.
            Dim pp As Double = pa * ((TextBox4.Text / 100) / 12) / (1 - (1 + ((TextBox4.Text / 100) / 12)) ^ (-numcuotas))
            ' Method 2 appends the level payment to whatever Label42 already shows, while the
            ' other methods replace the label with the plan title.
            If tipocredito = 2 Then
                Label42.Text = Label42.Text & " " & "Cuota Nivelada: " & Format(pp, "##,#00.00")
            Else
                Label42.Text = "Plan de Pagos de " & TextBox1.Text
            End If
            For i = 0 To numcuotas - 1
                ' fp keeps the previous due date, so diastotal is the actual length of the month
                ' just stepped, 28 to 31 days, for the day-count interest.
                fp = fechainicio
                fechainicio = fechainicio.AddMonths(1)
                Dim diastotal As Integer = DateDiff(DateInterval.Day, fp, fechainicio)
                DataGridView2.Rows.Add()
                DataGridView2.Item(0, i).Value = i + 1
                DataGridView2.Item(1, i).Value = fechainicio.ToString("yyyy-MM-dd")
                ' Method 0 charges actual/360 interest on the remaining balance. With 12000 at 12
                ' and a 31-day month, t = 12000 * 0.12 / 360 * 31 = 124, and later installments
                ' shrink as terminoC falls by 1000 each time.
                If tipocredito = 0 Then
                    s = cuotaq
                    t = terminoC * ((TextBox4.Text / 100) / 360) * diastotal

                ElseIf tipocredito = 1 Then
                    ' Method 1 keeps principal and interest the same in every installment,
                    ' whatever the balance or the month length: one month of the yearly rate.
                    s = cuotaq
                    t = pa * ((TextBox4.Text / 100) / 12)

                ElseIf tipocredito = 2 Then
                    ' Method 2 takes the month's interest at the rate pp uses first, and principal
                    ' is whatever remains of pp. The payment therefore stays at pp while the
                    ' principal part grows as the balance falls.
                    t = terminoC * ((TextBox4.Text / 100) / 12)
                    s = pp - t
                End If

                ' Columns 2 to 4 hold principal, interest and their sum. The running totals and
                ' the balance are updated from the same s and t, so grid, labels and events agree.
                DataGridView2.Item(2, i).Value = s
                DataGridView2.Item(3, i).Value = t
                DataGridView2.Item(4, i).Value = s + t
                a = a + s
                total = total + t
                terminoC = terminoC - s

                ' The connection is opened and closed around each event insert. An exception here
                ' stops the schedule partway, and events already inserted for earlier installments
                ' remain stored.
                conectarh.Open()

                ' Each installment becomes one evenement row with start and end both on its due
                ' date, the principal in valorpresup and the interest in ccosto, tagged with the
                ' branch selected in frmselesucur.
                Dim cmdGuardar As String = "INSERT INTO evenement (title,start,end,allday,tipo,idempresa,valorpresup,ccosto)values('Cxc, Cuota',@start,@end,'false','2',@idempresa,@valorpresup,@ccosto)"
                Dim GuardarOK As New MySqlCommand(cmdGuardar, conectarh)
                GuardarOK.Parameters.AddWithValue("@start", fechainicio.ToString("yyyy-MM-dd"))
                GuardarOK.Parameters.AddWithValue("@end", fechainicio.ToString("yyyy-MM-dd"))
                GuardarOK.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                GuardarOK.Parameters.AddWithValue("@valorpresup", s)
                GuardarOK.Parameters.AddWithValue("@ccosto", t)
                GuardarOK.ExecuteNonQuery()

                conectarh.Close()
            Next

        ElseIf ComboBox2.SelectedIndex = 4 Then
            ' Index 4 steps one year per installment and applies the rate as a yearly rate without
            ' a day count.
            Dim fpa As Date = fechainicio
            fv = DateAdd(DateInterval.Year, numcuotas, DateTimePicker1.Value)
            nodias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fv)

            dias = nodias
            DataGridView2.Rows.Clear()
            ' The annuity here uses the full annual rate per period. For example, 12000 at 12 over
            ' 3 years gives pp = 1440 / (1 - 1.12^-3), about 4996.18.
            Dim pp As Double = pa * ((TextBox4.Text / 100)) / (1 - (1 + ((TextBox4.Text / 100))) ^ (-numcuotas))
            If tipocredito = 2 Then
                Label42.Text = Label42.Text & " " & "Cuota Nivelada: " & Format(pp, "##,#00.00")
            Else
                Label42.Text = "Plan de Pagos de " & TextBox1.Text
            End If
            Dim diastotal As Integer

            For i = 0 To numcuotas - 1
                fpa = fechainicio
                fechainicio = fechainicio.AddYears(1)
                diastotal = DateDiff(DateInterval.Day, fpa, fechainicio)
                DataGridView2.Rows.Add()
                DataGridView2.Item(0, i).Value = i + 1
                DataGridView2.Item(1, i).Value = fechainicio.ToString("yyyy-MM-dd")
                ' Method 0 charges one year's interest on the remaining balance. For 12000 at 12
                ' over 3 years, the first year costs 1440 and the second 960, after 4000 of
                ' principal is repaid.
                If tipocredito = 0 Then
                    s = cuotaq
                    t = terminoC * ((TextBox4.Text / 100))

                ElseIf tipocredito = 1 Then
                    ' For method 1 the yearly interest is cuota * numcuotas, which equals pa times
                    ' the rate, for example 1440 every year for 12000 at 12.
                    s = cuotaq
                    t = cuota * numcuotas

                ElseIf tipocredito = 2 Then
                    t = terminoC * ((TextBox4.Text / 100))
                    s = pp - t
                End If

                DataGridView2.Item(2, i).Value = s
                DataGridView2.Item(3, i).Value = t
                DataGridView2.Item(4, i).Value = s + t
                a = a + s
                total = total + t
                terminoC = terminoC - s

                conectarh.Open()

                Dim cmdGuardar As String = "INSERT INTO evenement (title,start,end,allday,tipo,idempresa,valorpresup,ccosto)values('Cxc, Cuota',@start,@end,'false','2',@idempresa,@valorpresup,@ccosto)"
                Dim GuardarOK As New MySqlCommand(cmdGuardar, conectarh)
                GuardarOK.Parameters.AddWithValue("@start", fechainicio.ToString("yyyy-MM-dd"))
                GuardarOK.Parameters.AddWithValue("@end", fechainicio.ToString("yyyy-MM-dd"))
                GuardarOK.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                GuardarOK.Parameters.AddWithValue("@valorpresup", s)
                GuardarOK.Parameters.AddWithValue("@ccosto", t)
                GuardarOK.ExecuteNonQuery()

                conectarh.Close()
            Next

        ElseIf ComboBox2.SelectedIndex = 8 Then
            ' Index 8 steps three months per installment, with annuity rate rate/4 and day-count
            ' interest over each quarter's actual days.
            fv = DateAdd(DateInterval.Month, numcuotas * 3, DateTimePicker1.Value)
            nodias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fv)
            dias = nodias
            DataGridView2.Rows.Clear()

            ' For example, 12000 at 12 over 4 quarters uses r = 0.03, giving pp = 360 / (1 -
            ' 1.03^-4), about 3228.32.
            Dim pp As Double = pa * ((TextBox4.Text / 100) / 4) / (1 - (1 + ((TextBox4.Text / 100) / 4)) ^ (-numcuotas))
            If tipocredito = 2 Then
                Label42.Text = Label42.Text & " " & "Cuota Nivelada: " & Format(pp, "##,#00.00")
            Else
                Label42.Text = "Plan de Pagos de " & TextBox1.Text
            End If
            For i = 0 To numcuotas - 1
                fp = fechainicio
                fechainicio = fechainicio.AddMonths(3)
                Dim diastotal As Integer = DateDiff(DateInterval.Day, fp, fechainicio)
                DataGridView2.Rows.Add()
                DataGridView2.Item(0, i).Value = i + 1
                DataGridView2.Item(1, i).Value = fechainicio.ToString("yyyy-MM-dd")
                If tipocredito = 0 Then
                    s = cuotaq
                    ' Over a 92-day quarter, the first method-0 interest on 12000 at 12 is 12000 *
                    ' 0.12 / 360 * 92 = 368.
                    t = terminoC * ((TextBox4.Text / 100) / 360) * diastotal

                ElseIf tipocredito = 1 Then
                    s = cuotaq
                    t = pa * ((TextBox4.Text / 100) / 4)

                ElseIf tipocredito = 2 Then
                    t = terminoC * ((TextBox4.Text / 100) / 360) * diastotal
                    s = pp - t
                End If

                DataGridView2.Item(2, i).Value = s
                DataGridView2.Item(3, i).Value = t
                DataGridView2.Item(4, i).Value = s + t
                a = a + s
                total = total + t
                terminoC = terminoC - s

                conectarh.Open()

                Dim cmdGuardar As String = "INSERT INTO evenement (title,start,end,allday,tipo,idempresa,valorpresup,ccosto)values('Cxc, Cuota',@start,@end,'false','2',@idempresa,@valorpresup,@ccosto)"
                Dim GuardarOK As New MySqlCommand(cmdGuardar, conectarh)
                GuardarOK.Parameters.AddWithValue("@start", fechainicio.ToString("yyyy-MM-dd"))
                GuardarOK.Parameters.AddWithValue("@end", fechainicio.ToString("yyyy-MM-dd"))
                GuardarOK.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                GuardarOK.Parameters.AddWithValue("@valorpresup", s)
                GuardarOK.Parameters.AddWithValue("@ccosto", t)
                GuardarOK.ExecuteNonQuery()

                conectarh.Close()
            Next


        ElseIf ComboBox2.SelectedIndex = 9 Then
            ' Index 9 follows the same scheme with six-month steps and annuity rate rate/2.
            fv = DateAdd(DateInterval.Month, numcuotas * 6, DateTimePicker1.Value)
            nodias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fv)
            dias = nodias
            DataGridView2.Rows.Clear()

            ' For example, 12000 at 12 over two half-years uses r = 0.06, giving pp = 720 / (1 -
            ' 1.06^-2), about 6545.24.
            Dim pp As Double = pa * ((TextBox4.Text / 100) / 2) / (1 - (1 + ((TextBox4.Text / 100) / 2)) ^ (-numcuotas))
            If tipocredito = 2 Then
                Label42.Text = Label42.Text & " " & "Cuota Nivelada: " & Format(pp, "##,#00.00")
            Else
                Label42.Text = "Plan de Pagos de " & TextBox1.Text
            End If
            For i = 0 To numcuotas - 1
                fp = fechainicio
                fechainicio = fechainicio.AddMonths(6)
                Dim diastotal As Integer = DateDiff(DateInterval.Day, fp, fechainicio)
                DataGridView2.Rows.Add()
                DataGridView2.Item(0, i).Value = i + 1
                DataGridView2.Item(1, i).Value = fechainicio.ToString("yyyy-MM-dd")
                If tipocredito = 0 Then
                    s = cuotaq
                    t = terminoC * ((TextBox4.Text / 100) / 360) * diastotal

                ElseIf tipocredito = 1 Then
                    s = cuotaq
                    t = pa * ((TextBox4.Text / 100) / 2)

                ElseIf tipocredito = 2 Then
                    t = terminoC * ((TextBox4.Text / 100) / 360) * diastotal
                    s = pp - t
                End If

                DataGridView2.Item(2, i).Value = s
                DataGridView2.Item(3, i).Value = t
                DataGridView2.Item(4, i).Value = s + t
                a = a + s
                total = total + t
                terminoC = terminoC - s

                conectarh.Open()

                Dim cmdGuardar As String = "INSERT INTO evenement (title,start,end,allday,tipo,idempresa,valorpresup,ccosto)values('Cxc, Cuota',@start,@end,'false','2',@idempresa,@valorpresup,@ccosto)"
                Dim GuardarOK As New MySqlCommand(cmdGuardar, conectarh)
                GuardarOK.Parameters.AddWithValue("@start", fechainicio.ToString("yyyy-MM-dd"))
                GuardarOK.Parameters.AddWithValue("@end", fechainicio.ToString("yyyy-MM-dd"))
                GuardarOK.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                GuardarOK.Parameters.AddWithValue("@valorpresup", s)
                GuardarOK.Parameters.AddWithValue("@ccosto", t)
                GuardarOK.ExecuteNonQuery()

                conectarh.Close()
            Next


        ElseIf ComboBox2.SelectedIndex = 5 Then
            ' Index 5 is a single payment on the date in DateTimePicker2. Equal start and due
            ' dates are treated as no due date entered, and the method exits before anything is
            ' written.
            If DateTimePicker2.Value = DateTimePicker1.Value Then
                MsgBox("Al parecer no ha registrado una fecha de vencimiento")
                Exit Sub
            Else
                fv = DateTimePicker2.Value
                ' nodias is the whole term, and interest is cuota pro-rated per day. With
                ' numcuotas 1, 12000 at 12 for 90 days gives t = 1440 / 360 * 90 = 360. This
                ' branch does not consult tipocredito or update Label42.
                nodias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fv)
                dias = nodias
                DataGridView2.Rows.Clear()
                DataGridView2.Rows.Add()
                DataGridView2.Item(0, 0).Value = 1
                DataGridView2.Item(1, 0).Value = fv.ToString("yyyy-MM-dd")
                s = cuotaq
                t = cuota / 360 * nodias
                DataGridView2.Item(2, 0).Value = s
                DataGridView2.Item(3, 0).Value = t
                DataGridView2.Item(4, 0).Value = s + t
                a = a + s
                total = total + t
                terminoC = terminoC - s

                conectarh.Open()

                Dim cmdGuardar As String = "INSERT INTO evenement (title,start,end,allday,tipo,idempresa,valorpresup,ccosto)values('Cxc, Cuota',@start,@end,'false','2',@idempresa,@valorpresup,@ccosto)"
                Dim GuardarOK As New MySqlCommand(cmdGuardar, conectarh)
                GuardarOK.Parameters.AddWithValue("@start", fv.ToString("yyyy-MM-dd"))
                GuardarOK.Parameters.AddWithValue("@end", fv.ToString("yyyy-MM-dd"))
                GuardarOK.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                GuardarOK.Parameters.AddWithValue("@valorpresup", s)
                GuardarOK.Parameters.AddWithValue("@ccosto", t)
                GuardarOK.ExecuteNonQuery()

                conectarh.Close()

            End If

        Else
            ' The remaining indexes step a fixed dias days per installment. After the loop fv is
            ' the last due date: 10 weekly installments end 70 days out, later when weekends were
            ' skipped.
            Dim fpa As Date = fechainicio
            DataGridView2.Rows.Clear()
            ' The annuity period rate is the annual rate pro-rated over dias days on a 360-day
            ' basis. For weekly steps at 12 that is 0.12 / 360 * 7, about 0.00233.
            Dim pp As Double = pa * ((TextBox4.Text / 100) / 360 * dias) / (1 - (1 + (((TextBox4.Text / 100) / 360 * dias))) ^ (-numcuotas))
            If tipocredito = 2 Then
                Label42.Text = Label42.Text & " " & "Cuota Nivelada: " & Format(pp, "##,#00.00")
            Else
                Label42.Text = "Plan de Pagos de " & TextBox1.Text
            End If
            Dim diastotal As Integer
            For i = 0 To numcuotas - 1
                fpa = fechainicio
                ' Each method below advances the date, fills the number and date columns and
                ' inserts its own event. The shared lines after the If then write principal,
                ' interest and the totals for that row.
                If tipocredito = 0 Then

                    fechainicio = fechainicio.AddDays(dias)
                    diastotal = DateDiff(DateInterval.Day, fpa, fechainicio)
                    DataGridView2.Rows.Add()
                    DataGridView2.Item(0, i).Value = i + 1
                    DataGridView2.Item(1, i).Value = fechainicio.ToString("yyyy-MM-dd")
                    s = cuotaq
                    ' Interest on the balance uses the nominal dias rather than the calendar days
                    ' between due dates, so every step of the same length costs the same per unit
                    ' of balance.
                    t = (terminoC * ((TextBox4.Text / 100) / 360)) * dias
                    conectarh.Open()

                    Dim cmdGuardar As String = "INSERT INTO evenement (title,start,end,allday,tipo,idempresa,valorpresup,ccosto)values('Cxc, Cuota',@start,@end,'false','2',@idempresa,@valorpresup,@ccosto)"
                    Dim GuardarOK As New MySqlCommand(cmdGuardar, conectarh)
                    GuardarOK.Parameters.AddWithValue("@start", fechainicio.ToString("yyyy-MM-dd"))
                    GuardarOK.Parameters.AddWithValue("@end", fechainicio.ToString("yyyy-MM-dd"))
                    GuardarOK.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                    GuardarOK.Parameters.AddWithValue("@valorpresup", s)
                    GuardarOK.Parameters.AddWithValue("@ccosto", t)
                    GuardarOK.ExecuteNonQuery()

                    conectarh.Close()
                ElseIf tipocredito = 1 Then

                    ' For daily method-1 credits, due dates skip weekends. Weekday counts Sunday
                    ' as 1, so from a Friday (6) the next date is the Monday three days later,
                    ' from a Saturday (7) it is two days later, and otherwise it is the next day.
                    ' Each date is stepped from the previous due date.
                    If ComboBox2.SelectedIndex = 0 Then
                        If Weekday(fechainicio) = 6 Then
                            fechainicio = fechainicio.AddDays(3)
                            DataGridView2.Rows.Add()
                            DataGridView2.Item(0, i).Value = i + 1
                            DataGridView2.Item(1, i).Value = fechainicio.ToString("yyyy-MM-dd")
                            DataGridView2.Item(2, i).Value = cuotaq
                            s = cuotaq
                            t = cuota
                            conectarh.Open()

                            Dim cmdGuardar As String = "INSERT INTO evenement (title,start,end,allday,tipo,idempresa,valorpresup,ccosto)values('Cxc, Cuota',@start,@end,'false','2',@idempresa,@valorpresup,@ccosto)"
                            Dim GuardarOK As New MySqlCommand(cmdGuardar, conectarh)
                            GuardarOK.Parameters.AddWithValue("@start", fechainicio.ToString("yyyy-MM-dd"))
                            GuardarOK.Parameters.AddWithValue("@end", fechainicio.ToString("yyyy-MM-dd"))
                            GuardarOK.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                            GuardarOK.Parameters.AddWithValue("@valorpresup", s)
                            GuardarOK.Parameters.AddWithValue("@ccosto", t)
                            GuardarOK.ExecuteNonQuery()

                            conectarh.Close()
                        ElseIf Weekday(fechainicio) = 7 Then
                            fechainicio = fechainicio.AddDays(2)
                            DataGridView2.Rows.Add()
                            DataGridView2.Item(0, i).Value = i + 1
                            DataGridView2.Item(1, i).Value = fechainicio.ToString("yyyy-MM-dd")
                            DataGridView2.Item(2, i).Value = cuotaq
                            s = cuotaq
                            t = cuota
                            conectarh.Open()

                            Dim cmdGuardar As String = "INSERT INTO evenement (title,start,end,allday,tipo,idempresa,valorpresup,ccosto)values('Cxc, Cuota',@start,@end,'false','2',@idempresa,@valorpresup,@ccosto)"
                            Dim GuardarOK As New MySqlCommand(cmdGuardar, conectarh)
                            GuardarOK.Parameters.AddWithValue("@start", fechainicio.ToString("yyyy-MM-dd"))
                            GuardarOK.Parameters.AddWithValue("@end", fechainicio.ToString("yyyy-MM-dd"))
                            GuardarOK.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                            GuardarOK.Parameters.AddWithValue("@valorpresup", s)
                            GuardarOK.Parameters.AddWithValue("@ccosto", t)
                            GuardarOK.ExecuteNonQuery()

                            conectarh.Close()
                        Else

                            fechainicio = fechainicio.AddDays(1)
                            DataGridView2.Rows.Add()
                            DataGridView2.Item(0, i).Value = i + 1
                            DataGridView2.Item(1, i).Value = fechainicio.ToString("yyyy-MM-dd")
                            DataGridView2.Item(2, i).Value = cuotaq
                            s = cuotaq
                            t = cuota
                            conectarh.Open()

                            Dim cmdGuardar As String = "INSERT INTO evenement (title,start,end,allday,tipo,idempresa,valorpresup,ccosto)values('Cxc, Cuota',@start,@end,'false','2',@idempresa,@valorpresup,@ccosto)"
                            Dim GuardarOK As New MySqlCommand(cmdGuardar, conectarh)
                            GuardarOK.Parameters.AddWithValue("@start", fechainicio.ToString("yyyy-MM-dd"))
                            GuardarOK.Parameters.AddWithValue("@end", fechainicio.ToString("yyyy-MM-dd"))
                            GuardarOK.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                            GuardarOK.Parameters.AddWithValue("@valorpresup", s)
                            GuardarOK.Parameters.AddWithValue("@ccosto", t)
                            GuardarOK.ExecuteNonQuery()

                            conectarh.Close()
                        End If
                    Else
                        ' Other fixed-day frequencies under method 1 step by dias, with the same
                        ' flat principal and interest every time.
                        fechainicio = fechainicio.AddDays(dias)
                        DataGridView2.Rows.Add()
                        DataGridView2.Item(0, i).Value = i + 1
                        DataGridView2.Item(1, i).Value = fechainicio.ToString("yyyy-MM-dd")

                        s = cuotaq
                        t = cuota
                        conectarh.Open()

                        Dim cmdGuardar As String = "INSERT INTO evenement (title,start,end,allday,tipo,idempresa,valorpresup,ccosto)values('Cxc, Cuota',@start,@end,'false','2',@idempresa,@valorpresup,@ccosto)"
                        Dim GuardarOK As New MySqlCommand(cmdGuardar, conectarh)
                        GuardarOK.Parameters.AddWithValue("@start", fechainicio.ToString("yyyy-MM-dd"))
                        GuardarOK.Parameters.AddWithValue("@end", fechainicio.ToString("yyyy-MM-dd"))
                        GuardarOK.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                        GuardarOK.Parameters.AddWithValue("@valorpresup", s)
                        GuardarOK.Parameters.AddWithValue("@ccosto", t)
                        GuardarOK.ExecuteNonQuery()

                        conectarh.Close()
                    End If
                ElseIf tipocredito = 2 Then
                    fechainicio = fechainicio.AddDays(dias)
                    diastotal = DateDiff(DateInterval.Day, fpa, fechainicio)
                    DataGridView2.Rows.Add()
                    DataGridView2.Item(0, i).Value = i + 1
                    DataGridView2.Item(1, i).Value = fechainicio.ToString("yyyy-MM-dd")
                    ' Level-payment interest is charged on the balance for dias days, and the rest
                    ' of pp repays principal.
                    t = terminoC * ((TextBox4.Text / 100) / 360) * dias
                    s = pp - t
                    conectarh.Open()

                    Dim cmdGuardar As String = "INSERT INTO evenement (title,start,end,allday,tipo,idempresa,valorpresup,ccosto)values('Cxc, Cuota',@start,@end,'false','2',@idempresa,@valorpresup,@ccosto)"
                    Dim GuardarOK As New MySqlCommand(cmdGuardar, conectarh)
                    GuardarOK.Parameters.AddWithValue("@start", fechainicio.ToString("yyyy-MM-dd"))
                    GuardarOK.Parameters.AddWithValue("@end", fechainicio.ToString("yyyy-MM-dd"))
                    GuardarOK.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
                    GuardarOK.Parameters.AddWithValue("@valorpresup", s)
                    GuardarOK.Parameters.AddWithValue("@ccosto", t)
                    GuardarOK.ExecuteNonQuery()

                    conectarh.Close()
                End If

                ' These shared writes run for every method in this branch, so the principal
                ' written earlier in the daily case is rewritten with the same value.
                DataGridView2.Item(2, i).Value = s
                DataGridView2.Item(3, i).Value = t
                DataGridView2.Item(4, i).Value = s + t
                a = a + s
                total = total + t
                terminoC = terminoC - s

            Next
            ' Daily method-1 dates skip weekends, so the maturity and the term run to the last due
            ' date.
            fv = fechainicio
            nodias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fv)

        End If

        ' Columns 2 to 4 are right-aligned with two decimals. The cells hold Doubles, so the
        ' format affects display only.
        DataGridView2.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns(2).DefaultCellStyle.Format = "N2"
        DataGridView2.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns(3).DefaultCellStyle.Format = "N2"
        DataGridView2.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns(4).DefaultCellStyle.Format = "N2"

        ' Label43 shows total principal, Label45 total interest and Label46 both. Method 1 on
        ' 12000 at 12 over 12 months shows 12,000.00, 1,440.00 and 13,440.00.
        Label43.Text = Format(a, "##,#00.00")
        Label45.Text = Format(total, "##,#00.00")
        Label46.Text = Format(a + total, "##,#00.00")


        ' The computed maturity fv is written back to DateTimePicker2 because the debit row reads
        ' vence, and the credit row reads fechaop, from that control below.
        DateTimePicker2.Value = fv
        'Actualiza consecutivo del documento
        conectarh.Open()

        Dim conserie As String
        Dim codigo As String

        Dim strCmd12 As String
        ' The next voucher number comes from the document type chosen in ComboBox19: consec holds
        ' the last number used and codigo its prefix.
        strCmd12 = "SELECT consec,codigo FROM tbltipodoc WHERE idempresa=@idempresa And id=@id"
        Dim cmd12 As New MySqlCommand(strCmd12, conectarh)
        cmd12.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
        cmd12.Parameters.AddWithValue("@id", ComboBox19.SelectedValue)
        Dim DR As MySqlDataReader
        DR = cmd12.ExecuteReader
        Dim consecT As String
        Dim RS As Integer
        codigo = ""
        ' An empty consec or a missing type row starts the count at 1. Otherwise the number is
        ' consec plus one, padded to ten digits, so consec 41 becomes 0000000042.
        If DR.HasRows Then
            DR.Read()
            consecT = DR.GetString("consec")
            codigo = DR.GetString("codigo")
            If consecT = "" Then
                RS = 1
            Else
                RS = CInt(consecT) + 1
            End If
        Else
            RS = "1"
        End If
        cmd12.Dispose()
        conserie = Format(RS, "0000000000")
        ' The reader is disposed before the next command runs, because a MySqlConnection allows
        ' only one open reader at a time.
        DR.Dispose()

        Dim command4 As String
        ' The voucher header is written with status 4, the exchange rate in tcd and idrefertemp as
        ' its reference. idempresa is the constant 1, while idsucursal takes the selected branch.
        command4 = "INSERT INTO tblcomprobante(idempresa, idsucursal, codigo,fecha,concepto,elabora,tipodoc,tcd,estado,idrefer)values(1,@idsucursal,@codigo,@fecha,@concepto,@elabora,@tipodoc,@tcd,4,@idrefer)"
        Dim cmd4 As New MySqlCommand(command4, conectarh)
        cmd4.Parameters.AddWithValue("@idsucursal", frmselesucur.ListBox1.SelectedValue)
        cmd4.Parameters.AddWithValue("@codigo", conserie)
        cmd4.Parameters.AddWithValue("@fecha", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        cmd4.Parameters.AddWithValue("@concepto", TextBox7.Text)
        cmd4.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
        cmd4.Parameters.AddWithValue("@tipodoc", ComboBox19.SelectedValue)
        cmd4.Parameters.AddWithValue("@tcd", txtTCambioColoc.Text)
        cmd4.Parameters.AddWithValue("@idrefer", idrefertemp.Text)
        cmd4.ExecuteNonQuery()
        cmd12.Dispose()
        'Toma el máximo id de la tabla de Comprobante
        Dim cmd5 As String
        ' The new voucher id is read back as the highest id for this branch and user, and placed
        ' in TextBox9. Both movement rows use it as idcd, so this read must follow the insert and
        ' precede them. If no row is found, TextBox9 keeps its previous text.
        cmd5 = "SELECT MAX(id) as id from tblcomprobante where idsucursal=@idsucursal And elabora=@elabora"
        Dim micmd5 As New MySqlCommand(cmd5, conectarh)
        micmd5.Parameters.AddWithValue("@idsucursal", frmselesucur.ListBox1.SelectedValue)
        micmd5.Parameters.AddWithValue("@elabora", Frmacceso.Iduser.Text)
        Dim dr2 As MySqlDataReader = micmd5.ExecuteReader
        If dr2.HasRows Then
            dr2.Read()
            TextBox9.Text = dr2.GetString("id")
        End If
        dr2.Close()
        micmd5.Dispose()

        'actualizamos consecutivo tabla tbltipodoc
        Dim cmd13 As String
        ' The counter is saved only after the voucher insert has run, so a failure before this
        ' point leaves consec unchanged.
        cmd13 = "UPDATE tbltipodoc set consec=" & conserie & " where idempresa=@idempresa And id=@id"
        Dim micmd6 As New MySqlCommand(cmd13, conectarh)
        micmd6.Parameters.AddWithValue("@idempresa", frmselesucur.ListBox1.SelectedValue)
        micmd6.Parameters.AddWithValue("@id", ComboBox19.SelectedValue)
        micmd6.ExecuteNonQuery()
        micmd6.Dispose()

        'ingresamos lo movimientos
        codigo = codigo & conserie

        ' For the single-payment index 5, the stored period count is forced to 1, while frecuencia
        ' below still records the text typed in TextBox3. docrelac and ahcta get the full code,
        ' which is the prefix followed by the padded number.
        If ComboBox2.SelectedIndex = 5 Then
            numcuotas = 1
        End If

        ' The debit row puts the loan amount in Debe and its second-currency equivalent in DebeD
        ' on the ComboBox14 account. It also stores the credit's terms: the frequency index, rate,
        ' maturity, term in days, installment count and the accounts chosen in ComboBox15 to
        ' ComboBox18.
        Dim GuardarTp As String = "INSERT INTO tblmovimientos(idcd, idcta, Debe,Haber,DebeD,HaberD, fpago, tasa, mora, benefi,docrelac, ahcta,mantval,otros,fondo,actividad,destino,rubro,vence,plazo,frecuencia,fechaop,promotor,tipocartera,situacion,plazos,periori,moneda, ahtipo,ref,garantia,idctacctacred,idcctaintereses,idcctamv,idcctaimora)values(@idcd,@idcta,@Debe,'0',@DebeD,'0',@fpago,@tasa,@mora,@benefi,@docrelac,@ahcta,@mantval,@otros,@fondo,@actividad,@destino,@rubro,@vence,@plazo,@frecuencia,@fechaop,@promotor,@tipocartera,@situacion,@plazos,@periori,'0',@ahtipo,@ref,@garantia,@idctacctacred,@idcctaintereses,@idcctamv,@idcctaimora)"
        Dim InsertTp As New MySqlCommand(GuardarTp, conectarh)
        InsertTp.Parameters.AddWithValue("@idcd", TextBox9.Text)
        InsertTp.Parameters.AddWithValue("@idcta", ComboBox14.SelectedValue)
        InsertTp.Parameters.AddWithValue("@Debe", pa)
        InsertTp.Parameters.AddWithValue("@DebeD", montodolar)
        InsertTp.Parameters.AddWithValue("@fpago", ComboBox2.SelectedIndex)
        InsertTp.Parameters.AddWithValue("@tasa", TextBox4.Text)
        InsertTp.Parameters.AddWithValue("@mora", TextBox5.Text)
        InsertTp.Parameters.AddWithValue("@benefi", TextBox8.Text)
        InsertTp.Parameters.AddWithValue("@docrelac", codigo)
        InsertTp.Parameters.AddWithValue("@ahcta", codigo)
        InsertTp.Parameters.AddWithValue("@mantval", ComboBox3.SelectedIndex)
        InsertTp.Parameters.AddWithValue("@otros", TextBox6.Text)
        InsertTp.Parameters.AddWithValue("@fondo", ComboBox6.SelectedValue)
        InsertTp.Parameters.AddWithValue("@actividad", ComboBox7.SelectedValue)
        InsertTp.Parameters.AddWithValue("@destino", ComboBox8.SelectedValue)
        InsertTp.Parameters.AddWithValue("@rubro", ComboBox9.SelectedValue)
        InsertTp.Parameters.AddWithValue("@vence", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
        InsertTp.Parameters.AddWithValue("@plazo", nodias)
        InsertTp.Parameters.AddWithValue("@frecuencia", TextBox3.Text)
        InsertTp.Parameters.AddWithValue("@fechaop", DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        InsertTp.Parameters.AddWithValue("@promotor", ComboBox10.SelectedValue)
        InsertTp.Parameters.AddWithValue("@tipocartera", ComboBox5.SelectedIndex)
        InsertTp.Parameters.AddWithValue("@situacion", ComboBox12.SelectedValue)
        InsertTp.Parameters.AddWithValue("@plazos", ComboBox13.SelectedValue)
        InsertTp.Parameters.AddWithValue("@periori", numcuotas)
        InsertTp.Parameters.AddWithValue("@ahtipo", ComboBox4.SelectedIndex)
        InsertTp.Parameters.AddWithValue("@ref", idrefertemp.Text)
        InsertTp.Parameters.AddWithValue("@garantia", ComboBox11.SelectedValue)
        InsertTp.Parameters.AddWithValue("@idctacctacred", ComboBox15.SelectedValue)
        InsertTp.Parameters.AddWithValue("@idcctaintereses", ComboBox16.SelectedValue)
        InsertTp.Parameters.AddWithValue("@idcctamv", ComboBox17.SelectedValue)
        InsertTp.Parameters.AddWithValue("@idcctaimora", ComboBox18.SelectedValue)
        InsertTp.ExecuteNonQuery()
        InsertTp.Dispose()
        ' The matching credit row posts the same pa and montodolar to the ComboBox15 account, so the
        ' voucher balances. Its fechaop is the maturity date, whereas the debit row uses the start
        ' date.
        Dim cmds1 As String = "INSERT INTO tblmovimientos(idcd, idcta, Haber,Debe,HaberD,DebeD, benefi,docrelac,fechaop)values(@idcd,@idcta,@Haber,'0',@HaberD,'0',@benefi,@docrelac,@fechaop)"
        Dim micmds1 As New MySqlCommand(cmds1, conectarh)
        micmds1.Parameters.AddWithValue("@idcd", TextBox9.Text)
        micmds1.Parameters.AddWithValue("@idcta", ComboBox15.SelectedValue)
        micmds1.Parameters.AddWithValue("@Haber", pa)
        micmds1.Parameters.AddWithValue("@HaberD", montodolar)
        micmds1.Parameters.AddWithValue("@benefi", TextBox8.Text)
        micmds1.Parameters.AddWithValue("@docrelac", codigo)
        micmds1.Parameters.AddWithValue("@fechaop", DateTimePicker2.Value.ToString("yyyy-MM-dd"))
        micmds1.ExecuteNonQuery()
        micmds1.Dispose()
        conectarh.Close()
        ' The parent list is reloaded through Frmcuentasxcob.Cargar before this form closes, and
        ' the confirmation message appears after the form has closed.
        Frmcuentasxcob.Cargar()
        Me.Close()
        MsgBox("Registro de Préstamo guardado")

    End Sub


End Class
