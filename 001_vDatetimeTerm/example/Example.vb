' 기간 선택(vDatetimeTerm)과 년월 선택(vYearMonth)을 한 폼에 올리고 값을 출력한다.
' 인자 /keep 을 주면 창을 닫지 않는다.
Imports System.Windows.Forms

Module Example
    Sub Main(args As String())
        Dim f As New Form With {.Text = "vDatetimeTerm 예제", .Width = 420, .Height = 160}
        Dim term As New vDatetimeTerm.vDatetimeTerm With {.Top = 5}
        Dim ym As New vDatetimeTerm.vYearMonth With {.Top = 80}
        f.Controls.AddRange({term, ym})
        AddHandler term.ChangedValue, Sub() Console.WriteLine("기간: " & term.DateFirst & " ~ " & term.DateLast)
        AddHandler ym.ChangedValue, Sub() Console.WriteLine("년월: " & ym.YearMonth & " (" & ym.DateFirst & " ~ " & ym.DateLast & ")")
        AddHandler f.Shown, Sub() If Not args.Contains("/keep") Then f.Close()
        Application.Run(f)
    End Sub
End Module
