' Test-only: opens PurchasePaddys as the menu does and clicks Save Receipt on a receipt dated 01-04-2026,
' so a test can watch the receipt-date expiry check end a process of its own.
Module ExpiryLauncher
    Sub Main()
        Dim f As New AlraBex.PurchasePaddys
        AddHandler f.Shown, Sub()
                                CType(f.Controls.Find("rdat", True)(0), DateTimePicker).Value = New Date(2026, 4, 1)
                                CType(f.Controls.Find("saveMaster", True)(0), Button).PerformClick()
                            End Sub
        Application.Run(f)
    End Sub
End Module
