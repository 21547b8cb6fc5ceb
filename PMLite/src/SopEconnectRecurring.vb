''' <summary>
''' The old and the new number of a recurring sales document whose PM Lite job lines are copied.
''' </summary>
Public Class TALROTORecurring
    Public Property OldSopNumber As String
    Public Property NewSopNumber As String
End Class

''' <summary>
''' Copies a recurring sales document's voucher header (TALROTO00401) and lines (TALROTO20000):
''' the get methods read the old document's rows into the lists, the write methods insert copies
''' of them under the new number. Each returns False when there was nothing to read or write.
''' </summary>
Partial Public Class SopEconnect

    Public Function getTALROTORecurringTrxsDtl(ByVal nRecurring As TALROTORecurring) As Boolean
        ListofTalrotoDtl = (From d In CompanyDataContext.TALROTO_Voucher_DTLs
                            Where d.VCHRNMBR = nRecurring.OldSopNumber.Trim
                            Order By d.CNTRLTYP, d.SEQNUMBR, d.DSTSQNUM, d.LNITMSEQ
                            Select d).ToList
        Return ListofTalrotoDtl.Count > 0
    End Function

    Public Function getTALROTORecurringTrxsHdr(ByVal nRecurring As TALROTORecurring) As Boolean
        ListOfRjlcHeaders = (From h In CompanyDataContext.TALROTO_Voucher_HDRs
                             Where h.VCHRNMBR = nRecurring.OldSopNumber.Trim
                             Select h).ToList
        Return ListOfRjlcHeaders.Count > 0
    End Function

    Public Function writeTALROTORecurringTrxsDtl(ByVal nRecurring As TALROTORecurring) As Boolean
        If ListofTalrotoDtl Is Nothing OrElse ListofTalrotoDtl.Count = 0 Then Return False
        For Each d In ListofTalrotoDtl
            Dim n As New TALROTO_Voucher_DTL
            SharedCode.SharedObjects.cloneLinqTableCommonFields(d, n, Nothing)
            n.VCHRNMBR = nRecurring.NewSopNumber.Trim
            CompanyDataContext.TALROTO_Voucher_DTLs.InsertOnSubmit(n)
        Next
        CompanyDataContext.SubmitChanges()
        Return True
    End Function

    Public Function writeTALROTORecurringTrxsHdr(ByVal nRecurring As TALROTORecurring) As Boolean
        If ListOfRjlcHeaders Is Nothing OrElse ListOfRjlcHeaders.Count = 0 Then Return False
        For Each h In ListOfRjlcHeaders
            Dim n As New TALROTO_Voucher_HDR
            SharedCode.SharedObjects.cloneLinqTableCommonFields(h, n, Nothing)
            n.VOIDDATE = h.VOIDDATE ' a Friend property, which the copy does not see
            n.VCHRNMBR = nRecurring.NewSopNumber.Trim
            CompanyDataContext.TALROTO_Voucher_HDRs.InsertOnSubmit(n)
        Next
        CompanyDataContext.SubmitChanges()
        Return True
    End Function

End Class
