Option Explicit On

Imports BI = BELRAVEL.BELRAVELInterfaces
Imports Utils = BELRAVEL

Namespace Email

    <Serializable()> _
    Public Class FolderAction
        Inherits SingleBaseValidator
        Implements BI.IFolderAction

#Region " Private Variables "

        Private _account As BI.IAccount
        Private _accountID As Integer
        Private _emailAddress As String
        Private _id As Integer
        Private _oldID As Integer
        Private _parent As BI.IFolderActionList
        Private _supplier As BI.ISupplier
        Private _supplierID As Integer

#End Region

#Region " Constructor "

        ''' <summary>
        ''' Default constructor
        ''' </summary>
        Public Sub New()
            'no implementation
        End Sub

#End Region

#Region " Public Properties "

        ''' <summary>
        ''' Creates a unique key to the object
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return Me._id.ToString
            End Get
            Set(ByVal Value As String)
                ' Goes through ID, so the key must be numeric text or CInt throws
                ' InvalidCastException.
                Me.ID = CInt(Value)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the owner Account
        ''' </summary>
        Public Property Account() As BI.IAccount Implements BI.IFolderAction.Account
            Get
                Return _account
            End Get
            Set(ByVal Value As BI.IAccount)
                _account = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Email Address for the managed Folder
        ''' </summary>
        Public Property EmailAddress() As String Implements BI.IFolderAction.EmailAddress
            Get
                Return _emailAddress
            End Get
            Set(ByVal Value As String)
                _emailAddress = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the database Identifier
        ''' </summary>
        Public Property ID() As Integer Implements BI.IFolderAction.ID
            Get
                Return _id
            End Get
            Set(ByVal Value As Integer)
                _id = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the back up pointer to the Parent Collection
        ''' </summary>
        Public Property Parent() As BI.IFolderActionList Implements BI.IFolderAction.Parent
            Get
                Return _parent
            End Get
            Set(ByVal Value As BI.IFolderActionList)
                _parent = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Supplier
        ''' </summary>
        Public Property Supplier() As BI.ISupplier Implements BI.IFolderAction.Supplier
            Get
                Return _supplier
            End Get
            Set(ByVal Value As BI.ISupplier)
                ' Unlike Account and EmailAddress, changing Supplier does not mark the action
                ' dirty.
                _supplier = Value
            End Set
        End Property

#End Region

#Region " Interface Functions "

        ''' <summary>
        ''' Validates the data of the object.
        ''' </summary>
        ''' <returns>True if the data is valid.</returns>
        Public Overrides Function Validate() As Boolean
            ' Every FolderAction passes validation, and Errors and Warnings are left untouched.
            Return True
        End Function

#End Region

#Region " Public Procedures "

        ''' <summary>
        ''' Creates a copy of the FolderAction
        ''' </summary>
        Public Function Clone() As BI.IFolderAction Implements BI.IFolderAction.Clone
            ' Shallow copy: the copy shares the same Account, Supplier and Parent objects.
            Return CType(Me.MemberwiseClone, BI.IFolderAction)
        End Function

        ''' <summary>
        ''' Serializes the object data into a binary writer
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As Utils.eDetailLevel) Implements BI.IFolderAction.WriteTo
            ' Layout: detail byte, ID, old ID, address, account ID, supplier ID, then status.
            bw.Write(CByte(DetailLevel))
            bw.Write(Me._id)
            bw.Write(Me._oldID)
            If String.IsNullOrEmpty(Me._emailAddress) Then
                bw.Write("")
            Else
                bw.Write(Me._emailAddress)
            End If
            ' Only the IDs of the linked Account and Supplier go on the stream, with the ID last
            ' read (0 when none) when no object is set, so the reader receives IDs rather than
            ' the objects.
            If Me._account IsNot Nothing Then
                bw.Write(Me._account.ID)
            Else
                bw.Write(Me._accountID)
            End If
            If Me._supplier IsNot Nothing Then
                bw.Write(Me._supplier.ID)
            Else
                bw.Write(Me._supplierID)
            End If
            bw.Write(CInt(Me.Status))
        End Sub

        ''' <summary>
        ''' Deserializes the object data from a binary reader
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BI.IFolderActionList) Implements BI.IFolderAction.ReadFrom
            ' Read only to keep the stream aligned with the detail byte written first.
            Dim DetailLevel As Utils.eDetailLevel = CType(br.ReadByte, Utils.eDetailLevel)
            Me._id = br.ReadInt32
            Me._oldID = br.ReadInt32
            Me._emailAddress = br.ReadString
            ' The ID is written into the Account object already held, which a clone also shares.
            ' With no Account held, the ID is kept for WriteTo to write back.
            If Me._account IsNot Nothing Then
                Me._account.ID = br.ReadInt32
            Else
                Me._accountID = br.ReadInt32
            End If
            ' Same rule as Account: with no Supplier held, the ID is kept.
            If Me._supplier IsNot Nothing Then
                Me._supplier.ID = br.ReadInt32
            Else
                Me._supplierID = br.ReadInt32
            End If
            ' Status comes last, after every data field.
            Me.Status = CType(br.ReadInt32, Utils.eStatus)
        End Sub

        ''' <summary>
        ''' Gets / Sets OldID used in synchronization data
        ''' </summary>
        Public Property OldID() As Integer Implements BI.IFolderAction.OldID
            Get
                Return _oldID
            End Get
            Set(ByVal Value As Integer)
                _oldID = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
