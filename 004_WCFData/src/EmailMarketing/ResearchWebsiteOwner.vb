Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace EmailMarketing
    ''' <summary>
    ''' Owner of researched websites. ResearchWebsite.IsValidWebsite reads the column properties by
    ''' name through reflection, so their names must stay as they are. ReadFrom mirrors WriteTo.
    ''' </summary>
    <Serializable()> Public Class ResearchWebsiteOwner
        Inherits SingleBase
        Implements IResearchWebsiteOwner

        ''' <summary>
        ''' The key is the ID as text. Setting UniqueKey changes nothing, so the key follows ID
        ''' alone.
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return ID.ToString
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Property ID As Integer Implements IResearchWebsiteOwner.ID
        Public Property OldID As Integer Implements IResearchWebsiteOwner.OldID
        Public Property Parent As IResearchWebsiteOwnerList Implements IResearchWebsiteOwner.Parent
        Public Property Note As String Implements IResearchWebsiteOwner.Note
        Public Property FirstName As String Implements IResearchWebsiteOwner.FirstName
        Public Property LastName As String Implements IResearchWebsiteOwner.LastName
        Public Property Email As String Implements IResearchWebsiteOwner.Email
        Public Property Phone As String Implements IResearchWebsiteOwner.Phone
        Public Property Mobile As String Implements IResearchWebsiteOwner.Mobile
        Public Property Address As String Implements IResearchWebsiteOwner.Address
        Public Property City As String Implements IResearchWebsiteOwner.City
        Public Property State As String Implements IResearchWebsiteOwner.State
        Public Property Zip As String Implements IResearchWebsiteOwner.Zip
        Public Property Country As String Implements IResearchWebsiteOwner.Country
        Public Property Twitter As String Implements IResearchWebsiteOwner.Twitter
        Public Property Facebook As String Implements IResearchWebsiteOwner.Facebook
        Public Property LinkedIn As String Implements IResearchWebsiteOwner.LinkedIn
        ''' <summary>
        ''' WriteTo stores Gender, Age and MaritalStatus in one byte each. CByte throws
        ''' OverflowException for an enum value outside 0 to 255.
        ''' </summary>
        Public Property Gender As eGender Implements IResearchWebsiteOwner.Gender
        Public Property Age As Byte Implements IResearchWebsiteOwner.Age
        Public Property MaritalStatus As eMaritalStatus Implements IResearchWebsiteOwner.MaritalStatus
        Public Property HouseVAlue As Double Implements IResearchWebsiteOwner.HouseVAlue
        Public Property Neighborhood As String Implements IResearchWebsiteOwner.Neighborhood
        Public Property Ethnicity As String Implements IResearchWebsiteOwner.Ethnicity
        Public Property Nationality As String Implements IResearchWebsiteOwner.Nationality
        Public Property Wealth As Double Implements IResearchWebsiteOwner.Wealth
        Public Property HouseIncome As Double Implements IResearchWebsiteOwner.HouseIncome
        Public Property Email1 As String Implements IResearchWebsiteOwner.Email1
        Public Property Email2 As String Implements IResearchWebsiteOwner.Email2
        Public Property Email3 As String Implements IResearchWebsiteOwner.Email3
        Public Property Email4 As String Implements IResearchWebsiteOwner.Email4
        Public Property Email5 As String Implements IResearchWebsiteOwner.Email5

        ''' <summary>
        ''' These are the 22 text columns in stream order. ReadFrom assigns t(0) to t(21) in this
        ''' same order, so adding, removing or reordering an entry here must be matched there,
        ''' including the array bound.
        ''' </summary>
        Private Function Texts() As String()
            Return {Note, FirstName, LastName, Email, Phone, Mobile, Address, City, State, Zip, Country, Twitter, Facebook, LinkedIn, Neighborhood, Ethnicity, Nationality, Email1, Email2, Email3, Email4, Email5}
        End Function

        ''' <summary>
        ''' Detail byte, ID and OldID; unless NameOnly, the texts in Texts() order, gender, age,
        ''' marital status, house value, wealth, income; then Status.
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IResearchWebsiteOwner.WriteTo
            ' The detail level goes first so that ReadFrom can tell from the stream alone whether
            ' the long block follows.
            bw.Write(CByte(DetailLevel))
            bw.Write(ID)
            bw.Write(OldID)
            ' A NameOnly record holds only the detail byte, ID, OldID and Status: 1 + 4 + 4 + 4 =
            ' 13 bytes.
            If DetailLevel <> eDetailLevel.NameOnly Then
                For Each t As String In Texts()
                    ' Nothing is written as an empty string because BinaryWriter cannot write a
                    ' null string. After a round trip, such a column reads back as "".
                    bw.Write(If(t, ""))
                Next
                bw.Write(CByte(Gender))
                bw.Write(Age)
                bw.Write(CByte(MaritalStatus))
                ' The three Doubles take 8 bytes each and are read back in this order: house
                ' value, wealth, income.
                bw.Write(HouseVAlue)
                bw.Write(Wealth)
                bw.Write(HouseIncome)
            End If
            bw.Write(CInt(Status))
        End Sub

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchWebsiteOwnerList) Implements IResearchWebsiteOwner.ReadFrom
            Me.Parent = parent
            ' The stored byte, not any argument, decides the layout. For a NameOnly record, the
            ' text and number properties are not touched.
            Dim dl As eDetailLevel = CType(br.ReadByte(), eDetailLevel)
            ID = br.ReadInt32
            OldID = br.ReadInt32
            If dl <> eDetailLevel.NameOnly Then
                ' A bound of 21 gives 22 slots, one for each entry of Texts().
                Dim t(21) As String
                For i As Integer = 0 To 21
                    t(i) = br.ReadString
                Next
                Note = t(0) : FirstName = t(1) : LastName = t(2) : Email = t(3) : Phone = t(4) : Mobile = t(5)
                Address = t(6) : City = t(7) : State = t(8) : Zip = t(9) : Country = t(10) : Twitter = t(11)
                Facebook = t(12) : LinkedIn = t(13) : Neighborhood = t(14) : Ethnicity = t(15) : Nationality = t(16)
                Email1 = t(17) : Email2 = t(18) : Email3 = t(19) : Email4 = t(20) : Email5 = t(21)
                Gender = CType(br.ReadByte, eGender)
                Age = br.ReadByte
                MaritalStatus = CType(br.ReadByte, eMaritalStatus)
                HouseVAlue = br.ReadDouble
                Wealth = br.ReadDouble
                HouseIncome = br.ReadDouble
                ' LoadState records how much was read: Loaded after the full block, NameLoaded
                ' after a NameOnly record.
                LoadState = eState.Loaded
            Else
                LoadState = eState.NameLoaded
            End If
            ' Status is last in both layouts, so it is read after the branch whichever level was
            ' stored.
            Status = CType(br.ReadInt32, eStatus)
        End Sub

        ''' <summary>
        ''' Copies through WriteTo/ReadFrom into an owner from parentList.NewOwner, so ID, OldID and
        ''' Status come over as they are.
        ''' </summary>
        Public Function Duplicate(ByVal parentList As IResearchWebsiteOwnerList) As IResearchWebsiteOwner Implements IResearchWebsiteOwner.Duplicate
            Dim ms As New System.IO.MemoryStream()
            ' Writing at Full detail carries every column across, and the copy's ReadFrom sets its
            ' LoadState to Loaded.
            WriteTo(New System.IO.BinaryWriter(ms), eDetailLevel.Full)
            ' The writer leaves the stream at its end, so it must be rewound; otherwise ReadFrom
            ' would throw EndOfStreamException on its first read.
            ms.Position = 0
            ' NewOwner supplies the copy's instance, and ReadFrom is given parentList as its
            ' parent, whatever list the original belonged to.
            Dim newItem As IResearchWebsiteOwner = parentList.NewOwner
            newItem.ReadFrom(New System.IO.BinaryReader(ms), parentList)
            ms.Dispose()
            Return newItem
        End Function

    End Class
End Namespace
