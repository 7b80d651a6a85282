''' <summary>
''' Whole years, months and days from mdatFecIni to mdatFecFin into mintAnos, mintMeses and
''' mintDias. A birthday not yet reached in the final year does not count.
''' </summary>
Public Class claseCalcularEdad
    Public Sub Calcular_Edad()
        Dim datAnt As Date = mdatFecFin.AddMonths(-1)
        mintAnos = mdatFecFin.Year - mdatFecIni.Year
        mintMeses = mdatFecFin.Month - mdatFecIni.Month
        mintDias = mdatFecFin.Day - mdatFecIni.Day
        If mintDias < 0 Then
            mintMeses -= 1
            mintDias += Date.DaysInMonth(datAnt.Year, datAnt.Month)
        End If
        If mintMeses < 0 Then
            mintAnos -= 1
            mintMeses += 12
        End If
    End Sub
End Class
