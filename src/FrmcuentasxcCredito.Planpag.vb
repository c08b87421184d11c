Partial Public Class FrmcuentasxcCredito
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the repayment plan in DataGridView2 for the credit type passed in, where the code
    ''' treats 0 and 2 as balance-based interest and 1 as flat interest. It reads the amount, count
    ''' and rate from the text boxes and picks one branch by ComboBox2.SelectedIndex. Each branch
    ''' clears and refills the grid, one row per due date. Running totals are kept in capitaltotal
    ''' and interestotal, then shown in Label43, Label45 and Label46. Type 2 uses a level payment
    ''' (cuotanivelada) and takes capital as that payment minus interest.
    ''' </summary>
    Private Sub planpag(tipocredito As Integer) 'tipocredito=0 Individual  1= Coloectivo
        Dim fechafinal As Date
        Dim dias As Integer
        Dim difdias As Integer
        Dim interescal As Double
        Dim capcal As Double
        Dim cuotacal As Double

        Dim interestotal, capitaltotal As Double ' para acumular el interes y capital total
        Dim interescalc, capitalcalc As Double  ' para guardar el interes y capital calculado

        Dim saldo As Double  ' para almacenar el monto inicial
        Dim frecp As Integer ' Para almacenar el número de días  entre cada pago
        Dim fecha As Date ' para almacenar temporalemnte la fecha
        Dim montodolar As Double
        Dim cuotanivel As Double ' Para guardar la cuota nivelada de los prestamos de cajachica
        Dim cuotanivelada As Double ' Para guardar la cuota nivelada según la frecuencia de pago
        Dim difmeses As Integer ' Para calcular la difernecia de días entre meses 
        ' ---------------Variables para el calculo de los intereses ---------------------------------------------
        Dim vfecha As Date
        ' frecp stays 0 for any index not listed below. Indices 3, 4, 8 and 9 overwrite it with
        ' the total days of the whole plan.
        frecp = 0

        Dim tcambio As Double


        Dim fechacuota As New DateTime()
        fechacuota = Me.DateTimePicker1.Value
        ' Each CDbl or CInt here throws if its text is empty or not numeric, and that happens
        ' before the grid is cleared.
        tcambio = CDbl(Me.txtTCambioColoc.Text)
        interescal = CDbl(Me.TextBox2.Text)
        saldo = CDbl(Me.TextBox2.Text)
        montodolar = (CDbl(Me.TextBox2.Text) / tcambio)
        '-----------------------------DIAS
        Dim numpagos As Integer
        numpagos = CInt(Me.TextBox3.Text)
        ' Equal principal share per payment, e.g. 12000 over 12 payments gives 1000.
        ' ComboBox2_Validated keeps a zero count from reaching this line through that path.
        cuotacal = CDbl(Me.TextBox2.Text) / numpagos 'Calculo de la cuota  de  los pagos de  credito individual
        ' Flat interest per payment: the amount times the rate once, spread over the count.
        ' Example: 12000 at 24% over 12 payments gives 12000 × 0.24 / 12 = 240 per row.
        cuotanivel = (CDbl(Me.TextBox2.Text) * (CDbl(Me.TextBox4.Text) / 100) / numpagos) 'Calculo de la cuota nivelada
        ' Running balance. Each row subtracts its capital after the row is written, so interest
        ' for types 0 and 2 is always charged on what was still owed before that row.
        Dim saldo2 As Double = CDbl(Me.TextBox2.Text)
        ' Days between payments for the day-based frequencies handled in the final Else branch.
        ' Index 5 also maps to 1, but it takes its own branch.
        If Me.ComboBox2.SelectedIndex = 0 Then
            frecp = 1
        End If
        If Me.ComboBox2.SelectedIndex = 1 Then
            frecp = 7
        End If
        If Me.ComboBox2.SelectedIndex = 2 Then
            frecp = 15
        End If
        If Me.ComboBox2.SelectedIndex = 5 Then
            frecp = 1
        End If
        If Me.ComboBox2.SelectedIndex = 6 Then
            frecp = 14
        End If
        If Me.ComboBox2.SelectedIndex = 7 Then
            frecp = 28
        End If

        If Me.ComboBox2.SelectedIndex = 3 Then 'Cálculo de intereses para periodos de pagos en meses
            ' The last due date is the start plus numpagos months. It is copied into
            ' DateTimePicker2 at the end of planpag.
            fechafinal = DateAdd(DateInterval.Month, CDbl(numpagos), DateTimePicker1.Value) 'Calculo la fecha final
            dias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fechafinal) 'Calculo de la diferencia de dias
            frecp = dias

            DataGridView2.Rows.Clear()
            ' Standard annuity payment P·r / (1 − (1+r)^−n) with r = annual rate / 12. Example:
            ' 12000 at 12% for 12 months gives r = 0.01 and a payment of about 1066.19.
            cuotanivelada = CDbl(Me.TextBox2.Text) * ((CDbl(Me.TextBox4.Text) / 100) / 12) / (1 - ((1 + (CDbl(Me.TextBox4.Text) / 100) / 12) ^ (-numpagos)))
            ' For type 2 the label shows the plan title and the level payment. The other types
            ' show the plan title alone.
            If tipocredito = 2 Then 'cuidar el formato de las etiquetas
                Me.Label42.Text = "Plan de Pagos de " & Me.TextBox1.Text & " Cuota Nivelada: " & Format(cuotanivelada, "##,#00.00")
            Else
                Me.Label42.Text = "Plan de Pagos de " & Me.TextBox1.Text
            End If

            For aux = 0 To numpagos - 1
                ' fecha keeps the previous due date so the loop can count the actual days in each
                ' period. AddMonths clamps to the end of the month: a start of Jan 31 gives Feb 28
                ' (or 29), and after that the 28th, because each step starts from the previous
                ' result.
                fecha = fechacuota
                fechacuota = fechacuota.AddMonths(1)

                ' Actual days in this period, e.g. Jan 15 to Feb 15 is 31. Because of this, months
                ' of different lengths carry different type 0 interest.
                difmeses = DateDiff(DateInterval.Day, fecha, fechacuota)
                DataGridView2.Rows.Add()
                DataGridView2.Item(0, aux).Value = aux + 1
                DataGridView2.Item(1, aux).Value = fechacuota.ToString("yyyy-MM-dd")
                If tipocredito = 0 Then
                    ' Actual/360 interest on the open balance. Example: 10000 owed at 12% over a
                    ' 31-day month gives 10000 × 0.12 / 360 × 31 ≈ 103.33.
                    interescalc = (saldo2 * (((CDbl(Me.TextBox4.Text) / 100) / 360)) * difmeses)
                    capitalcalc = cuotacal
                End If
                If tipocredito = 1 Then
                    ' Type 1 charges the same flat interest every month, whatever the balance.
                    interescalc = CDbl(Me.TextBox2.Text) * ((CDbl(Me.TextBox4.Text) / 100) / 12)
                    capitalcalc = cuotacal
                End If

                If tipocredito = 2 Then
                    interescalc = saldo2 * ((CDbl(Me.TextBox4.Text) / 100) / 12)
                    ' The capital share grows as the balance and its interest shrink. The month's
                    ' interest is at the rate of the level payment: with the 1066.19 payment,
                    ' interest of 100 on 10000 leaves 966.19 of capital.
                    capitalcalc = cuotanivelada - interescalc ' Si inicio es diferente de vencimiento
                End If

                DataGridView2.Item(2, aux).Value = capitalcalc
                DataGridView2.Item(3, aux).Value = interescalc
                DataGridView2.Item(4, aux).Value = capitalcalc + interescalc
                capitaltotal = capitaltotal + capitalcalc
                interestotal = interestotal + interescalc
                ' Done after the grid cells are written, so the next row's interest sees the
                ' reduced balance.
                saldo2 = saldo2 - capitalcalc
            Next

        ElseIf Me.ComboBox2.SelectedIndex = 4 Then 'Cálculo de intereses para periodos de pagos en años
            Dim fecha2 As New Date
            fecha2 = fechacuota
            fechafinal = DateAdd(DateInterval.Year, CDbl(numpagos), DateTimePicker1.Value) 'Calculo la fecha final
            dias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fechafinal) 'Calculo de la diferencia de dias
            frecp = dias

            DataGridView2.Rows.Clear()
            ' Annuity payment with the full annual rate per period. Example: 12000 at 10% over 3
            ' years gives about 4825.38 a year.
            cuotanivelada = CDbl(Me.TextBox2.Text) * ((CDbl(Me.TextBox4.Text) / 100)) / (1 - ((1 + (CDbl(Me.TextBox4.Text) / 100)) ^ (-numpagos)))
            If tipocredito = 2 Then 'cuidar el formato de las etiquetas
                Me.Label42.Text = "Plan de Pagos de " & Me.TextBox1.Text & " Cuota Nivelada: " & Format(cuotanivelada, "##,#00.00")
            Else
                Me.Label42.Text = "Plan de Pagos de " & Me.TextBox1.Text
            End If
            Dim velida As Integer ' sirve para guardar el resultado de la funcsion de diffdate para validar
            For aux = 0 To numpagos - 1
                fecha2 = fechacuota
                ' Each due date falls one year after the previous one. A Feb 29 start moves to Feb
                ' 28 in years that are not leap years.
                fechacuota = fechacuota.AddYears(1)

                velida = DateDiff(DateInterval.Day, fecha2, fechacuota)
                DataGridView2.Rows.Add()
                DataGridView2.Item(0, aux).Value = aux + 1
                DataGridView2.Item(1, aux).Value = fechacuota.ToString("yyyy-MM-dd")
                If tipocredito = 0 Then
                    ' Yearly interest is the whole annual rate on the open balance, with no day
                    ' count.
                    interescalc = saldo2 * ((CDbl(Me.TextBox4.Text) / 100))
                    capitalcalc = cuotacal
                End If
                If tipocredito = 1 Then
                    ' cuotanivel × numpagos equals amount × rate, so every year carries a full
                    ' year of flat interest on the original amount, e.g. 12000 at 24% gives 2880
                    ' each year.
                    interescalc = cuotanivel * numpagos
                    capitalcalc = cuotacal
                End If
                If tipocredito = 2 Then
                    interescalc = saldo2 * ((CDbl(Me.TextBox4.Text) / 100))
                    capitalcalc = cuotanivelada - interescalc
                End If
                DataGridView2.Item(2, aux).Value = capitalcalc
                DataGridView2.Item(3, aux).Value = interescalc
                DataGridView2.Item(4, aux).Value = capitalcalc + interescalc
                capitaltotal = capitaltotal + capitalcalc
                interestotal = interestotal + interescalc
                saldo2 = saldo2 - capitalcalc
            Next
        ElseIf Me.ComboBox2.SelectedIndex = 8 Then ' Cálculo de intereses para periodos de pagos en trimestres
            fechafinal = DateAdd(DateInterval.Month, CDbl(numpagos * 3), DateTimePicker1.Value) 'Calculo la fecha final
            dias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fechafinal) 'Calculo de la diferencia de dias
            frecp = dias

            DataGridView2.Rows.Clear()
            ' Annuity with a quarterly rate of annual / 4. Rows step three months at a time, and
            ' interest still uses actual days over 360.
            cuotanivelada = CDbl(Me.TextBox2.Text) * ((CDbl(Me.TextBox4.Text) / 100) / 4) / (1 - ((1 + (CDbl(Me.TextBox4.Text) / 100) / 4) ^ (-numpagos)))
            If tipocredito = 2 Then 'cuidar el formato de las etiquetas
                Me.Label42.Text = "Plan de Pagos de " & Me.TextBox1.Text & " Cuota Nivelada: " & Format(cuotanivelada, "##,#00.00")
            Else
                Me.Label42.Text = "Plan de Pagos de " & Me.TextBox1.Text
            End If

            For aux = 0 To numpagos - 1
                fecha = fechacuota
                fechacuota = fechacuota.AddMonths(3)

                difmeses = DateDiff(DateInterval.Day, fecha, fechacuota)
                DataGridView2.Rows.Add()
                DataGridView2.Item(0, aux).Value = aux + 1
                DataGridView2.Item(1, aux).Value = fechacuota.ToString("yyyy-MM-dd")
                If tipocredito = 0 Then
                    interescalc = (saldo2 * (((CDbl(Me.TextBox4.Text) / 100) / 360)) * difmeses)
                    capitalcalc = cuotacal
                End If
                If tipocredito = 1 Then
                    interescalc = CDbl(Me.TextBox2.Text) * ((CDbl(Me.TextBox4.Text) / 100) / 4)
                    capitalcalc = cuotacal
                End If

                If tipocredito = 2 Then
                    interescalc = (saldo2 * (((CDbl(Me.TextBox4.Text) / 100) / 360)) * difmeses)
                    capitalcalc = cuotanivelada - interescalc ' Si inicio es diferente de vencimiento
                End If
                DataGridView2.Item(2, aux).Value = capitalcalc
                DataGridView2.Item(3, aux).Value = interescalc
                DataGridView2.Item(4, aux).Value = capitalcalc + interescalc
                capitaltotal = capitaltotal + capitalcalc
                interestotal = interestotal + interescalc
                saldo2 = saldo2 - capitalcalc
            Next
        ElseIf Me.ComboBox2.SelectedIndex = 9 Then ' Cálculo de intereses para periodos de pagos en semestres
            fechafinal = DateAdd(DateInterval.Month, CDbl(numpagos * 6), DateTimePicker1.Value) 'Calculo la fecha final
            dias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fechafinal) 'Calculo de la diferencia de dias
            frecp = dias

            DataGridView2.Rows.Clear()
            ' Annuity with a semiannual rate of annual / 2. Rows step six months at a time, with
            ' actual/360 interest as in the monthly branch.
            cuotanivelada = CDbl(Me.TextBox2.Text) * ((CDbl(Me.TextBox4.Text) / 100) / 2) / (1 - ((1 + (CDbl(Me.TextBox4.Text) / 100) / 2) ^ (-numpagos)))
            If tipocredito = 2 Then 'cuidar el formato de las etiquetas
                Me.Label42.Text = "Plan de Pagos de " & Me.TextBox1.Text & " Cuota Nivelada: " & Format(cuotanivelada, "##,#00.00")
            Else
                Me.Label42.Text = "Plan de Pagos de " & Me.TextBox1.Text
            End If

            For aux = 0 To numpagos - 1
                fecha = fechacuota
                fechacuota = fechacuota.AddMonths(6)

                difmeses = DateDiff(DateInterval.Day, fecha, fechacuota)
                DataGridView2.Rows.Add()
                DataGridView2.Item(0, aux).Value = aux + 1
                DataGridView2.Item(1, aux).Value = fechacuota.ToString("yyyy-MM-dd")
                If tipocredito = 0 Then
                    interescalc = (saldo2 * (((CDbl(Me.TextBox4.Text) / 100) / 360)) * difmeses)
                    capitalcalc = cuotacal
                End If
                If tipocredito = 1 Then
                    interescalc = CDbl(Me.TextBox2.Text) * ((CDbl(Me.TextBox4.Text) / 100) / 2)
                    capitalcalc = cuotacal
                End If

                If tipocredito = 2 Then
                    interescalc = (saldo2 * (((CDbl(Me.TextBox4.Text) / 100) / 360)) * difmeses)
                    capitalcalc = cuotanivelada - interescalc ' Si inicio es diferente de vencimiento
                End If
                DataGridView2.Item(2, aux).Value = capitalcalc
                DataGridView2.Item(3, aux).Value = interescalc
                DataGridView2.Item(4, aux).Value = capitalcalc + interescalc
                capitaltotal = capitaltotal + capitalcalc
                interestotal = interestotal + interescalc
                saldo2 = saldo2 - capitalcalc
            Next
        ElseIf Me.ComboBox2.SelectedIndex = 5 Then   ' Únicos para poderlo adelentar o prorrogar
            ' When both pickers hold the same value, no row is built and fechafinal stays unset.
            ' The grid keeps its previous rows, while the totals labels below still show zero.
            If Me.DateTimePicker2.Value = Me.DateTimePicker1.Value Then
                MsgBox("Al parecer no ha registrado una fecha de vencimiento")
            Else
                fechafinal = Me.DateTimePicker2.Value
                dias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fechafinal) 'Calculo de la diferencia de dias
                frecp = dias
                DataGridView2.Rows.Clear()
                DataGridView2.Rows.Add()
                DataGridView2.Item(0, 0).Value = 1
                DataGridView2.Item(1, 0).Value = fechafinal.ToString("yyyy-MM-dd")
                capitalcalc = cuotacal
                ' Flat interest pro-rated by actual days over 360. Example: 12000 at 24% due in 90
                ' days gives 2880 / 360 × 90 = 720.
                interescalc = cuotanivel / 360 * dias 'frecp es el numero de dias
                DataGridView2.Item(2, 0).Value = capitalcalc
                DataGridView2.Item(3, 0).Value = interescalc
                DataGridView2.Item(4, 0).Value = capitalcalc + interescalc
                capitaltotal = capitaltotal + capitalcalc
                interestotal = interestotal + interescalc
                saldo2 = saldo2 - capitalcalc
            End If
        Else ' Para las frecuencias ordinarias menos los meses trimestres y años
            Dim aux As Integer 'para el valor entero del aux
            Dim difmeses2 As Integer
            Dim fecha2 As New Date
            fecha2 = fechacuota
            ' The last due date is start plus frecp × numpagos days, e.g. weekly with 10 payments
            ' gives 70 days, or later where daily dates skip weekends (set after the loop).
            fechafinal = DateAdd(DateInterval.Day, CDbl(frecp * numpagos), DateTimePicker1.Value)
            dias = DateDiff(DateInterval.Day, DateTimePicker1.Value, fechafinal)
            DataGridView2.Rows.Clear()
            ' Annuity with a periodic rate of annual / 360 × frecp. Example: 24% every 15 days
            ' gives r = 0.01, so 12000 over 12 payments comes to about 1066.19.
            cuotanivelada = (CDbl(Me.TextBox2.Text) * ((CDbl(Me.TextBox4.Text) / 100) / 360 * frecp)) / (1 - ((1 + ((CDbl(Me.TextBox4.Text) / 100) / 360 * frecp)) ^ (-numpagos))) 'Calculo la cuota nivelada

            If tipocredito = 2 Then 'cuidar el formato de las etiquetas
                Me.Label42.Text = "Plan de Pagos de " & Me.TextBox1.Text & " Cuota Nivelada: " & Format(cuotanivelada, "##,#00.00")
            Else
                Me.Label42.Text = "Plan de Pagos de " & Me.TextBox1.Text
            End If
            ' ----------- Ciclo que calcula los pagos ----------------------------------
            For aux = 0 To numpagos - 1
                ' fecha2 keeps the previous due date. Every path below advances fechacuota before its
                ' row is added, so dates always move forward.
                fecha2 = fechacuota
                If tipocredito = 0 Then
                    fechacuota = fechacuota.AddDays(frecp)
                    difmeses2 = DateDiff(DateInterval.Day, fecha2, fechacuota)
                    DataGridView2.Rows.Add()
                    DataGridView2.Item(0, aux).Value = aux + 1
                    DataGridView2.Item(1, aux).Value = fechacuota.ToString("yyyy-MM-dd")
                    capitalcalc = cuotacal
                    ' Interest uses the fixed frecp days, not the measured difmeses2, e.g. 10000
                    ' at 24% for 15 days gives 100.
                    interescalc = (saldo2 * ((CDbl(Me.TextBox4.Text) / 100) / 360) * frecp)
                ElseIf tipocredito = 1 Then
                    ' Only daily type 1 plans skip weekends. The test is on the previous due date
                    ' (Weekday with Sunday = 1): after a Friday (6) add 3, after a Saturday (7)
                    ' add 2, so the next date is Monday. Otherwise add 1.
                    If Me.ComboBox2.SelectedIndex = 0 Then 'Si es diaria hay que validar si el día cae en fin de semana se desplazara
                        If Weekday(fechacuota, Microsoft.VisualBasic.FirstDayOfWeek.Sunday) = 6 Then
                            fechacuota = fechacuota.AddDays(3)
                            DataGridView2.Rows.Add()
                            DataGridView2.Item(0, aux).Value = aux + 1
                            DataGridView2.Item(1, aux).Value = fechacuota.ToString("yyyy-MM-dd")
                            ' Capital is written here and written again with the same value in the
                            ' shared block after the If.
                            DataGridView2.Item(2, aux).Value = cuotacal 'capital vacio
                            capitalcalc = cuotacal
                            interescalc = cuotanivel
                        ElseIf Weekday(fechacuota, Microsoft.VisualBasic.FirstDayOfWeek.Sunday) = 7 Then
                            fechacuota = fechacuota.AddDays(2)
                            DataGridView2.Rows.Add()
                            DataGridView2.Item(0, aux).Value = aux + 1
                            DataGridView2.Item(1, aux).Value = fechacuota.ToString("yyyy-MM-dd")
                            DataGridView2.Item(2, aux).Value = cuotacal 'capital vacio
                            capitalcalc = cuotacal
                            interescalc = cuotanivel
                        Else
                            fechacuota = fechacuota.AddDays(1)
                            DataGridView2.Rows.Add()
                            DataGridView2.Item(0, aux).Value = aux + 1
                            DataGridView2.Item(1, aux).Value = fechacuota.ToString("yyyy-MM-dd")
                            DataGridView2.Item(2, aux).Value = cuotacal 'capital vacio
                            capitalcalc = cuotacal
                            interescalc = cuotanivel
                        End If
                    Else 'Para las frecuencias mayores distintas de dias
                        ' Other frequencies of type 1 simply add frecp days, with no weekend
                        ' check.
                        fechacuota = fechacuota.AddDays(frecp)
                        DataGridView2.Rows.Add()
                        DataGridView2.Item(0, aux).Value = aux + 1
                        DataGridView2.Item(1, aux).Value = fechacuota.ToString("yyyy-MM-dd")
                        capitalcalc = cuotacal
                        interescalc = cuotanivel
                    End If

                ElseIf tipocredito = 2 Then
                    fechacuota = fechacuota.AddDays(frecp)
                    difmeses2 = DateDiff(DateInterval.Day, fecha2, fechacuota)
                    DataGridView2.Rows.Add()
                    DataGridView2.Item(0, aux).Value = aux + 1
                    DataGridView2.Item(1, aux).Value = fechacuota.ToString("yyyy-MM-dd")
                    interescalc = (saldo2 * ((CDbl(Me.TextBox4.Text) / 100) / 360) * frecp)
                    ' As in the monthly branch, capital is the level payment minus this period's
                    ' interest. Example: 1066.19 − 120 (12000 at 1%) leaves 946.19.
                    capitalcalc = cuotanivelada - interescalc

                End If
                ' Shared cell writes for every credit type. For a type other than 0, 1 or 2, the
                ' values left from the previous row (0 at first) are reused.
                DataGridView2.Item(2, aux).Value = capitalcalc
                DataGridView2.Item(3, aux).Value = interescalc
                DataGridView2.Item(4, aux).Value = capitalcalc + interescalc
                capitaltotal = capitaltotal + capitalcalc
                interestotal = interestotal + interescalc
                saldo2 = saldo2 - capitalcalc
            Next
            ' Daily type 1 dates skip weekends, so the plan ends on the last due date.
            fechafinal = fechacuota

        End If
        ' Formats are set after the rows are filled. N2 shows two decimals with group separators,
        ' while the cells keep their full Double values.
        DataGridView2.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns.Item(2).DefaultCellStyle.Format = "N2"
        DataGridView2.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns.Item(3).DefaultCellStyle.Format = "N2"
        DataGridView2.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns.Item(4).DefaultCellStyle.Format = "N2"
        ' With "##,#00.00" a total always has at least two integer digits, e.g. 5.5 becomes
        ' "05.50" and 1234.5 becomes "1,234.50".
        Label43.Text = Format(capitaltotal, "##,#00.00")
        Label45.Text = Format(interestotal, "##,#00.00")
        Label46.Text = Format(capitaltotal + interestotal, "##,#00.00")
        ' fechafinal is compared against the default Date, which holds only when no branch set it.
        ' In this code that is only the single-payment case with equal pickers.
        If fechafinal <> Nothing Then
            DateTimePicker2.Value = fechafinal
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the plan when the frequency box is left, but only if a frequency and a credit type
    ''' are chosen, the count is non-empty and non-zero and the rate and the amount are non-empty.
    ''' OrElse keeps CDbl from running on empty text, but non-numeric text still throws.
    ''' ComboBox4's index is passed as the type, so that list's order must match 0, 1, 2.
    ''' </summary>
    Private Sub ComboBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.Validated
        If Me.ComboBox4.SelectedIndex = -1 Or Me.ComboBox2.SelectedIndex = -1 OrElse Me.TextBox3.Text.Length = 0 OrElse CDbl(Me.TextBox3.Text) = 0 OrElse Me.TextBox4.Text.Length = 0 OrElse Me.TextBox2.Text.Length = 0 Then
            Exit Sub
        Else
            planpag(ComboBox4.SelectedIndex)
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the plan when the credit type box is left, once the count, the rate and the
    ''' amount are typed.
    ''' </summary>
    Private Sub ComboBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.Validated
        If Me.ComboBox4.SelectedIndex = -1 Or Me.ComboBox2.SelectedIndex = -1 OrElse Me.TextBox3.Text.Length = 0 OrElse Me.TextBox4.Text.Length = 0 OrElse Me.TextBox2.Text.Length = 0 Then
            Exit Sub
        Else
            planpag(ComboBox4.SelectedIndex)
        End If

    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub TextBox2_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' Enter moves focus along a fixed chain: TextBox2, TextBox3, ComboBox2, TextBox4, TextBox5,
    ''' ComboBox3, ComboBox4, TextBox6, DateTimePicker1, ComboBox5 to 8, ComboBox10, 9, 13, 12, 11,
    ''' then TextBox7. Setting e.Handled keeps the carriage return out of the control.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = vbCr Then
            Me.TextBox3.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = vbCr Then
            ' Focusing ComboBox2 opens its list through ComboBox2_GotFocus.
            Me.ComboBox2.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged

    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = vbCr Then
            Me.TextBox5.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        If e.KeyChar = vbCr Then
            Me.ComboBox3.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub ComboBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox3.KeyPress
        If e.KeyChar = vbCr Then
            Me.ComboBox4.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub ComboBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox2.KeyPress
        If e.KeyChar = vbCr Then
            ' When focus leaves, ComboBox2_Leave runs first and may redirect it to DateTimePicker2
            ' or TextBox4. After that, ComboBox2_Validated builds the plan.
            Me.TextBox4.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub ComboBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox4.KeyPress
        If e.KeyChar = vbCr Then
            Me.TextBox6.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        If e.KeyChar = vbCr Then
            Me.DateTimePicker1.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub DateTimePicker1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateTimePicker1.KeyPress
        If e.KeyChar = vbCr Then
            Me.ComboBox5.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub ComboBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox5.KeyPress
        If e.KeyChar = vbCr Then
            Me.ComboBox6.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub ComboBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox6.KeyPress
        If e.KeyChar = vbCr Then
            Me.ComboBox7.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub ComboBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox7.KeyPress
        If e.KeyChar = vbCr Then
            Me.ComboBox8.Focus()
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' The chain jumps from ComboBox8 to ComboBox10 and then back to ComboBox9. Changing it means
    ''' editing the two handlers that follow.
    ''' </summary>
    Private Sub ComboBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox8.KeyPress
        If e.KeyChar = vbCr Then
            Me.ComboBox10.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub ComboBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox10.KeyPress
        If e.KeyChar = vbCr Then
            Me.ComboBox9.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub ComboBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox9.KeyPress
        If e.KeyChar = vbCr Then
            Me.ComboBox13.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub ComboBox13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox13.KeyPress
        If e.KeyChar = vbCr Then
            Me.ComboBox12.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub ComboBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox12.KeyPress
        If e.KeyChar = vbCr Then
            Me.ComboBox11.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub ComboBox11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox11.KeyPress
        If e.KeyChar = vbCr Then
            ' TextBox7 ends the chain. It has no KeyPress handler here.
            Me.TextBox7.Focus()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Sending F4 drops down the list as soon as the box gains focus, so the user can pick with the
    ''' arrow keys and Enter. The same pattern repeats for the other combo boxes below.
    ''' </summary>
    Private Sub ComboBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub ComboBox2_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectionChangeCommitted

    End Sub

    Private Sub ComboBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub ComboBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub ComboBox5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox5.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub ComboBox6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox6.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub ComboBox7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox7.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub ComboBox8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox8.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub ComboBox10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox10.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub ComboBox9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox9.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub ComboBox13_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox13.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub ComboBox12_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox12.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub ComboBox11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox11.GotFocus
        SendKeys.Send("{F4}")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.ComboBox2.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Runs before ComboBox2_Validated, so for a single payment TextBox3 already reads 1 when
    ''' planpag runs. Focus then goes to DateTimePicker2 for the due date. Otherwise it goes to
    ''' TextBox4, whichever control the user was moving to.
    ''' </summary>
    Private Sub ComboBox2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.Leave
        If Me.ComboBox2.SelectedIndex = 5 Then
            Me.TextBox3.Text = 1
            MsgBox("Debe registrar la fecha de vencimiento")
            Me.DateTimePicker2.Focus()
        Else
            Me.TextBox4.Focus()
        End If


    End Sub

    Private Sub ComboBox10_GiveFeedback(sender As Object, e As GiveFeedbackEventArgs) Handles ComboBox10.GiveFeedback

    End Sub

    ''' <summary>
    ''' Setting SelectedValue picks an item only when ComboBox6 has a bound list with a ValueMember
    ''' containing 0.
    ''' </summary>
    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click
        Me.ComboBox6.SelectedValue = 0
    End Sub
End Class
