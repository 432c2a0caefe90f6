'一旦ここに記述．
Public Structure Memory_Info
    ''' <summary>
    ''' A structure cannot declare a parameterless constructor, so Unused only selects this one and
    ''' is never read. Use New Memory_Info("") to get these defaults. A plain Dim leaves every
    ''' String as Nothing and 生存有無 False.
    ''' </summary>
    Public Sub New(ByVal Unused As String)
        ' Every String field is set to "" here so callers can read it without a Nothing check.
        _名前 = ""
        _SeqNo = 0
        _SepaStart = 0
        _Unit有無 = 0
        _Comma有無 = 0
        _Space有無 = 0
        _Tab有無 = 0
        _Set1有無 = 0
        _Set2有無 = 0
        _Set1Txt = ""
        _Set2Txt = ""
        _ShortAddress = ""
        _Date有無 = 0
        _Time有無 = 0
        _Desimal_Point = 0
        _PAN_ID = ""
        _Freqeency = ""
        _MAC_Address = ""
        _Command = ""
        _InterVal = 0
        _InterValSec = 0
        ' 生存有無 is the only field given a value other than zero or an empty string, so a record
        ' made with New("") starts with it True.
        _生存有無 = True
    End Sub

    ''' <summary>
    ''' DGV1有無 is not assigned in the constructor, so it keeps the zero every new structure starts
    ''' with, both after New("") and after a plain Dim.
    ''' </summary>
    Private _DGV1有無 As Integer
    Private _名前 As String             'デフォルト値は使えない．
    Private _SeqNo As Integer
    Private _SepaStart As Integer

    ''' <summary>
    ''' The Integer fields whose names end in 有無 accept any Integer; neither the fields nor their
    ''' properties limit them to 0 and 1, and New("") starts each of them at 0.
    ''' </summary>
    Private _Unit有無 As Integer

    Private _Comma有無 As Integer
    Private _Space有無 As Integer
    Private _Tab有無 As Integer

    Private _Set1有無 As Integer
    Private _Set2有無 As Integer
    ''' <summary>
    ''' Set1Txt and Set2Txt are independent of Set1有無 and Set2有無; nothing here keeps a text and its
    ''' flag consistent.
    ''' </summary>
    Private _Set1Txt As String
    Private _Set2Txt As String

    Private _ShortAddress As String
    Private _Date有無 As Integer
    Private _Time有無 As Integer
    Private _Desimal_Point As Integer

    Private _PAN_ID As String

    ''' <summary>
    ''' Freqeency is stored as text, like PAN_ID and MAC_Address, with no parsing or format check.
    ''' </summary>
    Private _Freqeency As String

    Private _MAC_Address As String
    Private _Command As String
    ''' <summary>
    ''' InterVal and InterValSec are separate fields, and neither setter updates the other, so
    ''' callers must keep the two consistent.
    ''' </summary>
    Private _InterVal As Integer
    Private _InterValSec As Integer

    Private _生存有無 As Boolean

    ''' <summary>
    ''' Every property below reads or writes its backing field directly with no check or conversion,
    ''' so any validation has to happen in the callers.
    ''' </summary>
    Public Property 名前() As String
        Get
            Return _名前
        End Get
        Set(ByVal value As String)
            _名前 = value
        End Set
    End Property

    Public Property SeqNo() As Integer
        Get
            Return _SeqNo
        End Get
        Set(ByVal value As Integer)
            _SeqNo = value
        End Set
    End Property

    Public Property SepaStart() As Integer
        Get
            Return _SepaStart
        End Get
        Set(ByVal value As Integer)
            _SepaStart = value
        End Set
    End Property

    Public Property Unit有無() As Integer
        Get
            Return _Unit有無
        End Get
        Set(ByVal value As Integer)
            _Unit有無 = value
        End Set
    End Property

    Public Property Comma有無() As Integer
        Get
            Return _Comma有無
        End Get
        Set(ByVal value As Integer)
            _Comma有無 = value
        End Set
    End Property

    Public Property Space有無() As Integer
        Get
            Return _Space有無
        End Get
        Set(ByVal value As Integer)
            _Space有無 = value
        End Set
    End Property

    Public Property Tab有無() As Integer
        Get
            Return _Tab有無
        End Get
        Set(ByVal value As Integer)
            _Tab有無 = value
        End Set
    End Property

    Public Property Set1有無() As Integer
        Get
            Return _Set1有無
        End Get
        Set(ByVal value As Integer)
            _Set1有無 = value
        End Set
    End Property

    Public Property Set2有無() As Integer
        Get
            Return _Set2有無
        End Get
        Set(ByVal value As Integer)
            _Set2有無 = value
        End Set
    End Property

    Public Property Freqeency() As String
        Get
            Return _Freqeency
        End Get
        Set(ByVal value As String)
            _Freqeency = value
        End Set
    End Property

    Public Property InterVal() As Integer
        Get
            Return _InterVal
        End Get
        Set(ByVal value As Integer)
            _InterVal = value
        End Set
    End Property

    Public Property InterValSec() As Integer
        Get
            Return _InterValSec
        End Get
        Set(ByVal value As Integer)
            _InterValSec = value
        End Set
    End Property

    Public Property Set1Txt() As String
        Get
            Return _Set1Txt
        End Get
        Set(ByVal value As String)
            _Set1Txt = value
        End Set
    End Property

    Public Property Set2Txt() As String
        Get
            Return _Set2Txt
        End Get
        Set(ByVal value As String)
            _Set2Txt = value
        End Set
    End Property

    ''' <summary>
    ''' ShortAddress is the only field Equals reads, so changing it changes which lookups find this
    ''' record.
    ''' </summary>
    Public Property ShortAddress() As String
        Get
            Return _ShortAddress
        End Get
        Set(ByVal value As String)
            _ShortAddress = value
        End Set
    End Property

    Public Property PAN_ID() As String
        Get
            Return _PAN_ID
        End Get
        Set(ByVal value As String)
            _PAN_ID = value
        End Set
    End Property

    Public Property MAC_Address() As String
        Get
            Return _MAC_Address
        End Get
        Set(ByVal value As String)
            _MAC_Address = value
        End Set
    End Property

    Public Property Command() As String
        Get
            Return _Command
        End Get
        Set(ByVal value As String)
            _Command = value
        End Set
    End Property

    Public Property Date有無() As Integer
        Get
            Return _Date有無
        End Get
        Set(ByVal value As Integer)
            _Date有無 = value
        End Set
    End Property

    Public Property Time有無() As Integer
        Get
            Return _Time有無
        End Get
        Set(ByVal value As Integer)
            _Time有無 = value
        End Set
    End Property

    Public Property Desimal_Point() As Integer
        Get
            Return _Desimal_Point
        End Get
        Set(ByVal value As Integer)
            _Desimal_Point = value
        End Set
    End Property


    Public Property DGV1有無() As Integer
        Get
            Return _DGV1有無
        End Get
        Set(ByVal value As Integer)
            _DGV1有無 = value
        End Set
    End Property


    ''' <summary>
    ''' Memory_Info is a Structure, so setting 生存有無 on a copy taken from a collection changes only
    ''' that copy; the copy must be stored back for the change to take effect.
    ''' </summary>
    Public Property 生存有無() As Boolean
        Get
            Return _生存有無
        End Get
        Set(ByVal value As Boolean)
            _生存有無 = value
        End Set
    End Property

    ''' <summary>
    ''' This matches a record against a ShortAddress string. For example, Equals("1234") is True
    ''' when ShortAddress is "1234". Nothing or "" converts to an empty string and always gives
    ''' False, so a record with no address never matches. A boxed Memory_Info is matched by its
    ''' ShortAddress, not field by field.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Any object other than a Memory_Info goes through CStr, so Equals(1234) compares the text
        ' "1234", while an object that CStr cannot convert throws an InvalidCastException instead
        ' of returning False.
        Dim TmpStr As String = If(TypeOf obj Is Memory_Info, CType(obj, Memory_Info).ShortAddress, CStr(obj))
        If TmpStr = "" Then
            Return False
        End If
        ' The whole string is compared, so "01234" does not match "1234". List(Of
        ' Memory_Info).IndexOf and Contains call this Equals, so they search by ShortAddress.
        If ShortAddress = TmpStr Then
            Return True
        End If
        Return False
    End Function

End Structure
