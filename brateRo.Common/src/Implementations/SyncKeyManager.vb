' Maps record keys between an internal and an external system for one application. Every add,
' read, update and delete is forwarded to the ISyncKeysAccess store given to the constructor.
' Initialize must run first: the ApplicationId property throws until a non-zero id is set, and the
' methods that read it pass that id to the store. The direction-based overloads take a receiver
' key, a source key and "ToInternal" or "ToExternal". They swap the keys into internal/external
' order and call the plain overloads, and any other direction string throws ArgumentException.
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data

Namespace Implementations
Public Class SyncKeyManager
    Implements ISyncKeyManager

    ''' <summary>
    ''' Zero means the manager has not been initialized, and the ApplicationId property depends on
    ''' this.
    ''' </summary>
    Dim m_intApplicationId As Integer
    Dim m_objSyncKeysAccess As ISyncKeysAccess

    Public Sub New(syncKeysAccess As ISyncKeysAccess)
        m_objSyncKeysAccess = syncKeysAccess
    End Sub

#Region "Public methods"

#Region "Add"

    Public Function AddSyncKey(internalPkValue As String, externalPkValue As String, parentKeyId As Integer?, keyType As Integer, Optional addTime As DateTime? = Nothing) As ISyncKeys Implements ISyncKeyManager.AddSyncKey
        Return m_objSyncKeysAccess.InsertSyncKey(ApplicationId, internalPkValue, externalPkValue, parentKeyId, keyType, addTime)
    End Function

    ''' <summary>
    ''' With "ToInternal" the receiver is the internal key, so receiver "A" and source "B" store
    ''' internal A and external B. With "ToExternal" the pair is swapped, storing internal B and
    ''' external A.
    ''' </summary>
    Public Function AddSyncKey(recieverPkValue As String, sourcePkValue As String, direction As String, parentKeyId As Integer?, keyType As Integer, Optional addTime As DateTime? = Nothing) As ISyncKeys Implements ISyncKeyManager.AddSyncKey

        Select Case (direction)
            Case "ToInternal"
                Return AddSyncKey(recieverPkValue, sourcePkValue, parentKeyId, keyType, addTime)
            Case "ToExternal"
                Return AddSyncKey(sourcePkValue, recieverPkValue, parentKeyId, keyType, addTime)
            Case Else
                Throw New ArgumentException($"The synchronization direction '{direction}' is not supported.")
        End Select
    End Function

    ''' <summary>
    ''' Hands the insert to the store's submit-based call instead of InsertSyncKey. It reads the
    ''' field m_intApplicationId directly rather than the ApplicationId property, so no
    ''' initialization check runs here.
    ''' </summary>
    Public Function AddSyncKeyOnSubmit(internalPkValue As String, externalPkValue As String, parentKeyId As Integer?, keyType As Integer, Optional addTime As DateTime? = Nothing) As ISyncKeys Implements ISyncKeyManager.AddSyncKeyOnSubmit
        Return m_objSyncKeysAccess.InsertSyncKeyOnSubmit(m_intApplicationId, internalPkValue, externalPkValue, parentKeyId, keyType, addTime)
    End Function
#End Region

#Region "Get"

    ' keyType -1 means 'all keys', 0 - 'only notes keys', 1 - 'only attachments keys'
    Public Function GetSyncKeys(childKeyType As Integer) As IEnumerable(Of ISyncKeys) Implements ISyncKeyManager.GetSyncKeys
        ' Each supported child type maps to its own store query for this application. Any other
        ' value throws rather than returning an empty result.
        Select Case childKeyType
            Case Constants.ChildKeyType.NotAChild
                Return m_objSyncKeysAccess.GetSyncKeys(Me.ApplicationId)
            Case Constants.ChildKeyType.Note
                Return m_objSyncKeysAccess.GetNotesSyncKeys(Me.ApplicationId)
            Case Constants.ChildKeyType.Attachment
                Return m_objSyncKeysAccess.GetAttachmentsSyncKeys(Me.ApplicationId)
            Case Else
                Throw New ArgumentException($"Unknown or unsupported ChildKeyType: '{childKeyType}'.")
        End Select
    End Function

    ''' <summary>
    ''' sourcePKValue is the key on the sending side. For "ToInternal" it is an external key and the
    ''' matching internal key is looked up; for "ToExternal" it is the reverse.
    ''' </summary>
    Public Function GetSyncKey(sourcePKValue As String, direction As String, childTypeId As Integer) As ISyncKeys Implements ISyncKeyManager.GetSyncKey

        Select Case (direction)
            Case "ToInternal"
                Return GetInternalSyncKey(sourcePKValue, childTypeId)
            Case "ToExternal"
                Return GetExternalSyncKey(sourcePKValue, childTypeId)
            Case Else
                Throw New ArgumentException($"The synchronization direction '{direction}' is not supported.")
        End Select
    End Function
#End Region

#Region "Update"

    Public Sub UpdateSyncKey(internalPKValue As String, externalPKValue As String, parentKeyId As Integer?, keyType As Integer, Optional updateTime As DateTime? = Nothing) Implements ISyncKeyManager.UpdateSyncKey
        ' When no time is passed, the update is stamped with the local DateTime.Now at the moment
        ' of the call.
        Dim timeToWrite As DateTime = DateTime.Now
        If updateTime.HasValue Then
            timeToWrite = updateTime.Value
        End If
        m_objSyncKeysAccess.UpdateSyncKey(Me.ApplicationId, internalPKValue, externalPKValue, timeToWrite, parentKeyId, keyType)
    End Sub

    ''' <summary>
    ''' Uses the same receiver/source swap as the AddSyncKey direction overload, so the two
    ''' overloads agree on which key is internal for a given direction.
    ''' </summary>
    Public Sub UpdateSyncKey(recieverPKValue As String, sourcePKValue As String, direction As String, parentKeyId As Integer?, keyType As Integer, Optional updateTime As DateTime? = Nothing) Implements ISyncKeyManager.UpdateSyncKey

        Select Case (direction)
            Case "ToInternal"
                UpdateSyncKey(recieverPKValue, sourcePKValue, parentKeyId, keyType, updateTime)
            Case "ToExternal"
                UpdateSyncKey(sourcePKValue, recieverPKValue, parentKeyId, keyType, updateTime)
            Case Else
                Throw New ArgumentException($"The synchronization direction '{direction}' is not supported.")
        End Select
    End Sub
#End Region

#Region "Delete"
    Public Sub DeleteSyncKey(internalPkValue As String, externalPkValue As String, parentKeyId As Integer?, keyType As Integer) Implements ISyncKeyManager.DeleteSyncKey
        m_objSyncKeysAccess.DeleteSyncKey(ApplicationId, internalPkValue, externalPkValue, parentKeyId, keyType)
    End Sub

    ''' <summary>
    ''' A Nothing key is ignored rather than passed to the store.
    ''' </summary>
    Public Sub DeleteSyncKeyOnSubmit(key As ISyncKeys) Implements ISyncKeyManager.DeleteSyncKeyOnSubmit
        If key IsNot Nothing Then
            m_objSyncKeysAccess.DeleteSyncKeyOnSubmit(key)
        End If
    End Sub

    ''' <summary>
    ''' Unpacks the key into the four-part overload and uses its ChildType as the key type. A
    ''' Nothing syncKey raises NullReferenceException when its properties are read.
    ''' </summary>
    Public Sub DeleteSyncKey(syncKey As ISyncKeys) Implements ISyncKeyManager.DeleteSyncKey
        Me.DeleteSyncKey(syncKey.InternalPKValue, syncKey.ExternalPKValue, syncKey.ParentKeyId, syncKey.ChildType)
    End Sub
#End Region

#Region "Get"
    Public Function GetExternalSyncKey(internalSyncKey As String, childTypeId As Integer) As ISyncKeys Implements ISyncKeyManager.GetExternalSyncKey
        Return m_objSyncKeysAccess.GetExternalSyncKey(ApplicationId, internalSyncKey, childTypeId)
    End Function

    Public Function GetInternalSyncKey(externalSyncKey As String, childTypeId As Integer) As ISyncKeys Implements ISyncKeyManager.GetInternalSyncKey
        Return m_objSyncKeysAccess.GetInternalSyncKey(ApplicationId, externalSyncKey, childTypeId)
    End Function
#End Region

#Region "Initialization"


    ''' <summary>
    ''' Only the first non-zero id takes effect, as the property setter shows.
    ''' </summary>
    Public Sub Initialize(appId As Integer) Implements ISyncKeyManager.Initialize
        ApplicationId = appId
    End Sub

#End Region
#End Region

#Region "Properties"
    ''' <summary>
    ''' The getter throws NotImplementedException while the id is still 0. The setter writes only
    ''' while the id is 0, so after Initialize(5) a later Initialize(9) leaves 5 in place, and
    ''' Initialize(0) leaves the manager uninitialized.
    ''' </summary>
    Private Property ApplicationId As Integer
        Get
            If m_intApplicationId = 0 Then
                Throw New NotImplementedException("You need to set up ApplicationId")
            End If
            Return m_intApplicationId
        End Get
        Set(value As Integer)
            If m_intApplicationId = 0 Then
                m_intApplicationId = value
            End If
        End Set
    End Property

#End Region

End Class

End Namespace
