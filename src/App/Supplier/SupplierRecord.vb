Namespace App.Supplier
Partial Friend Class SupplierRecord
    ''' <summary>
    ''' Three parallel tables of ten entries each. SheetTitles repeats one entry except at the
    ''' first, eighth and ninth positions.
    ''' </summary>
    Public Shared DisplayHeaders, ExportColumns, SheetTitles As Object
    Shared Sub New()
        Host.StartupHelper.ahcu()
        DisplayHeaders = New String() {Resources2.ResourceStrings.ahak(13510), Resources2.ResourceStrings.ahak(49448), Resources2.ResourceStrings.ahak(49462), Resources2.ResourceStrings.ahak(49476), Resources2.ResourceStrings.ahak(49490), Resources2.ResourceStrings.ahak(49504), Resources2.ResourceStrings.ahak(49518), Resources2.ResourceStrings.ahak(49534), Resources2.ResourceStrings.ahak(49546), Resources2.ResourceStrings.ahak(33034)}
        ExportColumns = New String() {Resources2.ResourceStrings.ahak(13574), Resources2.ResourceStrings.ahak(49554), Resources2.ResourceStrings.ahak(49600), Resources2.ResourceStrings.ahak(49640), Resources2.ResourceStrings.ahak(49678), Resources2.ResourceStrings.ahak(49714), Resources2.ResourceStrings.ahak(49752), Resources2.ResourceStrings.ahak(49790), Resources2.ResourceStrings.ahak(49812), Resources2.ResourceStrings.ahak(49822)}
        SheetTitles = New String() {Resources2.ResourceStrings.ahak(13712), Resources2.ResourceStrings.ahak(13720), Resources2.ResourceStrings.ahak(13720), Resources2.ResourceStrings.ahak(13720), Resources2.ResourceStrings.ahak(13720), Resources2.ResourceStrings.ahak(13720), Resources2.ResourceStrings.ahak(13720), Resources2.ResourceStrings.ahak(14950), Resources2.ResourceStrings.ahak(14968), Resources2.ResourceStrings.ahak(13720)}
    End Sub

#Region "属性"
    ''' <summary>
    ''' Stored as Long but written only through the Integer property, so the narrowing in its getter
    ''' cannot overflow.
    ''' </summary>
    Private _serialNumber As Long
    ''' <summary>
    ''' The text fields are Object but exposed as String. Setting Nothing stores Nothing.
    ''' </summary>
    Private _supplierName As Object
    Private _supplierCode As Object
    Private _contactName As Object


    Private _contactPhone As Object
    Private _supplierAddress As Object
    Private _otherContact As Object

    Private _openingDate As Date

    Private _balance As Double
    Private _remarks As Object

    Public Sub New()
        Host.StartupHelper.ahcu()
        InitializeInstance(Me)
        _serialNumber = 0
        _supplierName = ""
        _supplierCode = ""
        _contactName = ""
        _contactPhone = ""
        _supplierAddress = ""
        _otherContact = ""
        ' Formats the current time with a resource pattern and parses it back with CDate. The
        ' stored value depends on that pattern and the current culture, and CDate throws if the
        ' text does not parse.
        _openingDate = CDate(Format(Now, Resources2.ResourceStrings.ahak(3860)))
        _balance = 0.0
        _remarks = ""
    End Sub

    Public Property SerialNumber As Integer
        Get
            Return _serialNumber
        End Get
        Set(ByVal value As Integer)
            _serialNumber = value
        End Set
    End Property

    Public Property GongHuoShangMingCheng As String
        Get
            Return _supplierName
        End Get
        Set(ByVal value As String)
            _supplierName = value
        End Set
    End Property


    Public Property GongHuoShangBianMa As String
        Get
            Return _supplierCode
        End Get
        Set(ByVal value As String)
            _supplierCode = value
        End Set
    End Property

    Public Property LianXiRenXingMing As String
        Get
            Return _contactName
        End Get
        Set(ByVal value As String)
            _contactName = value
        End Set
    End Property

    Public Property LianXiRenDianHua As String
        Get
            Return _contactPhone
        End Get
        Set(ByVal value As String)
            _contactPhone = value
        End Set
    End Property

    Public Property GongHuoShangDiZhi As String
        Get
            Return _supplierAddress
        End Get
        Set(ByVal value As String)
            _supplierAddress = value
        End Set
    End Property


    Public Property QiTaLianXiFangShi As String
        Get
            Return _otherContact
        End Get
        Set(ByVal value As String)
            _otherContact = value
        End Set
    End Property


    Public Property OpeningDate As Date
        Get
            Return _openingDate

        End Get
        Set(ByVal value As Date)
            _openingDate = value
        End Set
    End Property


    Public Property Balance As Double
        Get
            Return _balance
        End Get
        Set(ByVal value As Double)
            _balance = value
        End Set
    End Property

    Public Property Remarks As String
        Get
            Return _remarks
        End Get
        Set(ByVal value As String)
            _remarks = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Joins all ten fields between fixed fragments. Every text property must be non-Nothing, since
    ''' ToString is called on each. The date and balance use the current culture's formats.
    ''' </summary>
    Public Function BuildSummary() As String
        Return String.Concat(Resources2.ResourceStrings.ahak(13728), SerialNumber.ToString, Resources2.ResourceStrings.ahak(49838), GongHuoShangMingCheng.ToString, Resources2.ResourceStrings.ahak(49858), GongHuoShangBianMa.ToString, Resources2.ResourceStrings.ahak(49878), LianXiRenXingMing.ToString, Resources2.ResourceStrings.ahak(49898), LianXiRenDianHua.ToString, Resources2.ResourceStrings.ahak(49918), GongHuoShangDiZhi.ToString, Resources2.ResourceStrings.ahak(49938), QiTaLianXiFangShi.ToString, Resources2.ResourceStrings.ahak(49960), OpeningDate.ToString, Resources2.ResourceStrings.ahak(49978), Balance.ToString, Resources2.ResourceStrings.ahak(49992), Remarks.ToString, Resources2.ResourceStrings.ahak(13832))
    End Function

End Class
End Namespace
