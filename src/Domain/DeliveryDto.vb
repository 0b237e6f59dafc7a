Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>
    ''' One delivery record as the Delivery Entry page fills it. Text fields may be empty; DRD_EDD is
    ''' DateTime.MinValue when no EDD was given.
    ''' </summary>
    Public Class DeliveryDto
        ''' <summary>
        ''' Empty for a new record: Save ignores it and takes the serial from the database, while
        ''' Update finds the row by it.
        ''' </summary>
        Public Property DRC_SLNO As String
        ''' <summary>
        ''' PT_NO, IP_NO and DO_CODE are written only by Save; Update leaves them as stored.
        ''' </summary>
        Public Property PT_NO As String
        Public Property IP_NO As String
        Public Property DO_CODE As String
        Public Property DRC_DELTYPE As String
        Public Property DRC_ABNORMALTYPE As String
        Public Property DRD_DELIVERYDATE As Date
        ''' <summary>
        ''' The DRN_ fields are text sent untyped, so the database converts them to the column's
        ''' type; the tests read drn_gravida back as a number.
        ''' </summary>
        Public Property DRN_GRAVIDA As String
        Public Property DRN_PARA As String
        Public Property DRN_HB As String
        Public Property DRN_TERMINWEEKS As String
        Public Property DRD_EDD As Date
        Public Property DRC_COMPLICATION As String
        Public Property DRC_DELIVERYNOTES As String
        Public Property DRN_FIRSTHOUR As String
        Public Property DRN_FIRSTMIN As String
        Public Property DRN_SECHOUR As String
        Public Property DRN_SECMIN As String
        Public Property DRN_THIRDHOUR As String
        Public Property DRN_THIRDMIN As String
        Public Property DRN_PLACENTAWT As String
        Public Property DRC_PLACENTAUNIT As String
        Public Property DRN_CORDLENGTH As String
        Public Property DRC_BLOODLOSS As String
        Public Property DRN_APGARONE As String
        Public Property DRN_APGARFIVE As String
        Public Property DRC_ANESTHTYPE As String
        Public Property DRC_ANESDOCODE As String
        Public Property DRC_BABYSEX As String
        Public Property DRN_BABYWT As String
        Public Property DRN_BABYHT As String
        ''' <summary>
        ''' DRC_ALIVE, DRC_STILLBIRTH and DRC_IUD take the Y and N values of the page's lists.
        ''' </summary>
        Public Property DRC_ALIVE As String
        Public Property DRC_STILLBIRTH As String
        Public Property DRC_IUD As String
        Public Property DRC_PDDOCODE As String
        ''' <summary>
        ''' Holds a doctor code despite its DRN_ prefix, just as DRC_ANESDOCODE and DRC_PDDOCODE do.
        ''' </summary>
        Public Property DRN_CONDUCTEDDOCODE As String
        Public Property DRC_UNIT As String
    End Class
End Namespace
