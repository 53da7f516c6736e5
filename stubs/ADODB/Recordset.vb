' Stand-in for ADO's Recordset (a COM library, not on this machine). It holds the rows that
' Modulos' classMySQL.Consultar read, and is walked as ADO's is: Fields of the current row,
' MoveNext until EOF, MoveFirst to rewind.
Public Class Recordset
    Private pNomes As String() = {}
    Private pTipos As DataTypeEnum() = {}
    Private pLinhas As New List(Of Object())
    Private pPosicao As Integer
    Private pEstado As ObjectStateEnum = ObjectStateEnum.adStateClosed

    Friend Sub Abrir(ByVal pNomesCampos As String(), ByVal pTiposCampos As DataTypeEnum(), ByVal pLinhasLidas As List(Of Object()))
        pNomes = pNomesCampos
        pTipos = pTiposCampos
        pLinhas = pLinhasLidas
        pPosicao = 0
        pEstado = ObjectStateEnum.adStateOpen
    End Sub

    Public ReadOnly Property Fields() As Fields
        Get
            Return New Fields(Me)
        End Get
    End Property

    ''' <summary>
    ''' Always the number of rows read, unlike ADO, which gives -1 when its cursor cannot count
    ''' them.
    ''' </summary>
    Public ReadOnly Property RecordCount() As Integer
        Get
            Return pLinhas.Count
        End Get
    End Property

    ''' <summary>
    ''' A closed recordset reads as EOF here because it holds no rows, unlike ADO, which raises an
    ''' error on a closed recordset.
    ''' </summary>
    Public ReadOnly Property EOF() As Boolean
        Get
            Return pPosicao >= pLinhas.Count
        End Get
    End Property

    Public ReadOnly Property State() As ObjectStateEnum
        Get
            Return pEstado
        End Get
    End Property

    ''' <summary>
    ''' Steps on past EOF without complaint, unlike ADO, which raises an error when MoveNext is
    ''' called at EOF.
    ''' </summary>
    Public Sub MoveNext()
        pPosicao += 1
    End Sub

    Public Sub MoveFirst()
        pPosicao = 0
    End Sub

    Public Sub Close()
        Abrir({}, {}, New List(Of Object()))
        pEstado = ObjectStateEnum.adStateClosed
    End Sub

    Friend ReadOnly Property Nomes() As String()
        Get
            Return pNomes
        End Get
    End Property

    Friend Function Tipo(ByVal pIndice As Integer) As DataTypeEnum
        Return pTipos(pIndice)
    End Function

    Friend Function Valor(ByVal pIndice As Integer) As Object
        Return pLinhas(pPosicao)(pIndice)
    End Function
End Class

Public Class Fields
    Private pRs As Recordset

    Friend Sub New(ByVal pRecordset As Recordset)
        pRs = pRecordset
    End Sub

    ''' <summary>
    ''' A field by its position or, as in ADO, by its name in any case.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal pIndice As Object) As Field
        Get
            If TypeOf pIndice Is String Then
                Dim i As Integer = Array.FindIndex(pRs.Nomes, Function(n) String.Equals(n, CStr(pIndice), StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException("O campo '" & CStr(pIndice) & "' não existe no recordset.")
                Return New Field(pRs, i)
            End If
            Return New Field(pRs, CInt(pIndice))
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return pRs.Nomes.Length
        End Get
    End Property
End Class

Public Class Field
    Private pRs As Recordset
    Private pIndice As Integer

    Friend Sub New(ByVal pRecordset As Recordset, ByVal pIndiceCampo As Integer)
        pRs = pRecordset
        pIndice = pIndiceCampo
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return pRs.Nomes(pIndice)
        End Get
    End Property

    ''' <summary>
    ''' The value in the current row: DBNull for SQL NULL, Byte() for binary data.
    ''' </summary>
    Public ReadOnly Property Value() As Object
        Get
            Return pRs.Valor(pIndice)
        End Get
    End Property

    Public ReadOnly Property Type() As DataTypeEnum
        Get
            Return pRs.Tipo(pIndice)
        End Get
    End Property
End Class

Public Enum ObjectStateEnum
    adStateClosed = 0
    adStateOpen = 1
End Enum

Public Enum DataTypeEnum
    adEmpty = 0
    adSmallInt = 2
    adInteger = 3
    adSingle = 4
    adDouble = 5
    adCurrency = 6
    adDate = 7
    adBSTR = 8
    adIDispatch = 9
    adError = 10
    adBoolean = 11
    adVariant = 12
    adIUnknown = 13
    adDecimal = 14
    adTinyInt = 16
    adUnsignedTinyInt = 17
    adUnsignedSmallInt = 18
    adUnsignedInt = 19
    adBigInt = 20
    adUnsignedBigInt = 21
    adFileTime = 64
    adGUID = 72
    adBinary = 128
    adChar = 129
    adWChar = 130
    adNumeric = 131
    adUserDefined = 132
    adDBDate = 133
    adDBTime = 134
    adDBTimeStamp = 135
    adChapter = 136
    adPropVariant = 138
    adVarNumeric = 139
    adVarChar = 200
    adLongVarChar = 201
    adVarWChar = 202
    adLongVarWChar = 203
    adVarBinary = 204
    adLongVarBinary = 205
    adArray = 8192
End Enum
