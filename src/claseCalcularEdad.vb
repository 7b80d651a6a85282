''' <summary>
''' Whole years, months and days from mdatFecIni to mdatFecFin into mintAnos, mintMeses and
''' mintDias. A birthday not yet reached in the final year does not count.
''' </summary>
Public Class claseCalcularEdad
    Public Sub Calcular_Edad()
        Dim datFin As Date = mdatFecFin.Date
        mintAnos = datFin.Year - mdatFecIni.Year
        If mdatFecIni.Date.AddYears(mintAnos) > datFin Then mintAnos -= 1
        Dim datAniversario As Date = mdatFecIni.Date.AddYears(mintAnos)
        mintMeses = 0
        While datAniversario.AddMonths(mintMeses + 1) <= datFin
            mintMeses += 1
        End While
        mintDias = (datFin - datAniversario.AddMonths(mintMeses)).Days
    End Sub
End Class
