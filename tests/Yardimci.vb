<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on a thread of its own, so that the forms' default instances are new, and
''' answers the modal dialogs that the forms open on that thread.
''' </summary>
Module Yardimci

    Sub Calistir(ByVal Govde As Action)
        Dim Hata As Exception = Nothing
        Dim Is1 As New Threading.Thread(Sub()
                                            Try
                                                Govde()
                                            Catch ex As Exception
                                                Hata = ex
                                            End Try
                                        End Sub)
        Is1.SetApartmentState(Threading.ApartmentState.STA)
        Is1.Start()
        Is1.Join()
        If Hata IsNot Nothing Then Throw New Exception(Hata.Message, Hata)
    End Sub

    ''' <summary>Once a form that Bul finds is shown, Cevap runs on it.</summary>
    Sub Cevapla(ByVal Bul As Func(Of Form), ByVal Cevap As Action(Of Form))
        Dim Zamanlayici As New Timer With {.Interval = 50}
        AddHandler Zamanlayici.Tick, Sub()
                                         Dim Pencere As Form = Bul()
                                         If Pencere Is Nothing OrElse Not Pencere.Visible Then Exit Sub
                                         Zamanlayici.Stop()
                                         Cevap(Pencere)
                                     End Sub
        Zamanlayici.Start()
    End Sub

End Module
