' OnlineSzamla_30 – adattípusok: a NAV Online Számla 3.0 kliens könyvtárának a program által használt
' felsorolásai és adatosztályai (helyettesítő, lásd Keresek.vb és HelyiSzerver.vb).

Public Enum InvoiceDirectionType
    INBOUND
    OUTBOUND
End Enum
Public Enum ManageInvoiceOperationType
    CREATE
    MODIFY
    STORNO
End Enum
Public Enum AnnulmentCodeType
    ERRATIC_DATA
    ERRATIC_INVOICE_NUMBER
    ERRATIC_INVOICE_ISSUE_DATE
    ERRATIC_ELECTRONIC_HASH_VALUE
End Enum
Public Enum FunctionCodeType
    OK
    [ERROR]
End Enum
Public Enum InvoiceStatusType
    RECEIVED
    PROCESSING
    SAVED
    DONE
    ABORTED
End Enum
Public Enum SourceType
    WEB
    XML
    MGM
    OPG
    OSZ
End Enum
Public Enum SoftwareOperationType
    LOCAL_SOFTWARE
    ONLINE_SERVICE
End Enum

Public Class SoftwareType
    Public softwareId, softwareName, softwareMainVersion, softwareDevName, softwareDevContact, softwareDevCountryCode, softwareDevTaxNumber As String
    Public softwareOperation As SoftwareOperationType
End Class

Public Class BasicResultType
    Public funcCode As FunctionCodeType
    Public errorCode As String
    Public message As String
End Class

Public Class TransactionResponseType
    Public transactionId As String
End Class

''' <summary>Egy beküldött számla (művelet) feldolgozási eredménye; tulajdonságai táblázatban megjeleníthetők.</summary>
Public Class ProcessingResultType
    Public Property index As Integer
    Public Property invoiceNumber As String
    Public Property invoiceStatus As InvoiceStatusType
    Public Property validationResultCode As String
    Public Property validationErrorCode As String
    Public Property message As String
End Class

Public Class ProcessingResultListType
    Public processingResult As ProcessingResultType()
    Public originalRequestVersion As String = "3.0"
End Class

Public Class QueryTransactionStatusResponseType
    Public result As New BasicResultType
    Public processingResults As ProcessingResultListType
End Class

Public Class taxPayerDatas
    Public taxpayerName, taxpayerShortName, taxPayerTaxNumber As String
    Public postalCode, city, streetName, publicPlaceCategory, building, number, door As String
End Class

Public Class InvoiceNumberQueryType
    Public invoiceNumber As String
    Public invoiceDirection As InvoiceDirectionType
End Class

Public Class DateIntervalParamType
    Public dateFrom, dateTo As Date
End Class
Public Class MandatoryQueryParamsType
    Public invoiceIssueDate As DateIntervalParamType
End Class
Public Class AdditionalQueryParamsType
    Public taxNumber As String
End Class

Public Class InvoiceAuditDataType
    Public insdate As Date
    Public insCusUser As String
    Public source As SourceType
    Public transactionId As String
    Public index As Integer
End Class

Public Class InvoiceDataResultType
    ''' <summary>A számla XML bájtjai (a válaszban base64-ként utazik).</summary>
    Public invoiceData As Byte()
    Public auditData As New InvoiceAuditDataType
    Public compressedContentIndicator As Boolean
End Class

Public Class QueryInvoiceDataResponseType
    Public invoiceDataResult As InvoiceDataResultType
End Class

Public Class InvoiceDigestType
    Public invoiceNumber As String
    Public invoiceOperation As ManageInvoiceOperationType
    Public invoiceIssueDate As Date
    Public supplierTaxNumber, supplierName, customerTaxNumber, customerName, currency As String
    Public invoiceNetAmount, invoiceVatAmount As Decimal
    Public transactionId As String
    Public insDate As Date
End Class

Public Class InvoiceDigestResultType
    Public currentPage, availablePage As Integer
    Public invoiceDigest As InvoiceDigestType()
End Class
