Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces
Imports System.IO
Imports System.Text
Imports System.Web

Namespace Email
	''' <summary>
	''' A thread of messages linked to an account, order, order item, ticket, Rma and supplier.
	''' FullThread renders it as HTML, and WriteTo and ReadFrom serialize it.
	''' </summary>
	Public Class MessageThread
		Inherits SingleBase
        Implements BELRAVEL.BELRAVELInterfaces.IMessageThread

#Region " Properties "

		''' <summary>
		''' Exposes the integer ID as text. Setting it relies on implicit conversion, so the string
		''' must be numeric.
		''' </summary>
		Public Overrides Property UniqueKey() As String
			Get
				Return _id.ToString
			End Get
			Set(ByVal val As String)
				_id = val
			End Set
		End Property

		Private _id As Integer
		Public Property ID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.ID
			Get
				Return _id
			End Get
			Set(ByVal value As Integer)
				_id = value
			End Set
		End Property

		Private _oldID As Integer
		Public Property OldID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.OldID
			Get
				Return _oldID
			End Get
			Set(ByVal value As Integer)
				_oldID = value
			End Set
		End Property

        Private _parent As IMessageThreadList
        Public Property Parent() As BELRAVEL.BELRAVELInterfaces.IMessageThreadList Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.Parent
            Get
                Return _parent
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IMessageThreadList)
                _parent = value
            End Set
        End Property

        ''' <summary>
        ''' Each related object is paired with a cached integer ID. ReadFrom fills the cache, and
        ''' WriteTo falls back to it when the object itself is not set.
        ''' </summary>
        Private _account As IAccount
        Private _accountID As Integer
        Public Property Account() As BELRAVEL.BELRAVELInterfaces.IAccount Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.Account
            Get
                Return _account
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IAccount)
                _account = value
                ' Assigning a linked entity marks the thread Dirty, even when the same value is
                ' assigned again.
                Status = eStatus.Dirty
            End Set
        End Property

        Private _messages As IMessageList
        Public Property Messages() As BELRAVEL.BELRAVELInterfaces.IMessageList Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.Messages
            Get
                Return _messages
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IMessageList)
                _messages = value
            End Set
        End Property

        Private _order As IOrder
        Private _orderID As Integer
        Public Property Order() As BELRAVEL.BELRAVELInterfaces.IOrder Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.Order
            Get
                Return _order
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IOrder)
                _order = value
                Status = eStatus.Dirty
            End Set
        End Property

        Private _orderItem As IOrderItem
        Private _orderItemID As Integer
        Public Property OrderItem() As BELRAVEL.BELRAVELInterfaces.IOrderItem Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.OrderItem
            Get
                Return _orderItem
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IOrderItem)
                _orderItem = value
                ' The item's order is copied through the Order property, so Order is replaced and
                ' the thread is marked dirty. A null item, or one without an order, leaves Order
                ' alone.
                If _orderItem IsNot Nothing AndAlso _orderItem.Order IsNot Nothing Then
                    Me.Order = value.Order  'setting order item sets order
                End If
                Status = eStatus.Dirty
            End Set
        End Property

        Private _rma As IRMA
        Private _rmaID As Integer
        Public Property Rma() As BELRAVEL.BELRAVELInterfaces.IRMA Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.Rma
            Get
                Return _rma
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IRMA)
                _rma = value
                Status = eStatus.Dirty
            End Set
        End Property

        Private _supplier As ISupplier
        Private _supplierID As Integer
        Public Property Supplier() As BELRAVEL.BELRAVELInterfaces.ISupplier Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.Supplier
            Get
                Return _supplier
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.ISupplier)
                _supplier = value
                Status = eStatus.Dirty
            End Set
        End Property

        Private _ticket As ITicket
        Private _ticketID As Integer
        Public Property Ticket() As BELRAVEL.BELRAVELInterfaces.ITicket Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.Ticket
            Get
                Return _ticket
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.ITicket)
                _ticket = value
                Status = eStatus.Dirty
            End Set
        End Property

        ''' <summary>
        ''' Unlike the related entities, the contact is kept only as an integer and is written and
        ''' read as-is.
        ''' </summary>
        Private _contactID As Integer
        Public Property ContactID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.ContactID
            Get
                Return _contactID
            End Get
            Set(ByVal value As Integer)
                _contactID = value
            End Set
        End Property

#End Region

#Region " Methods "

        Public Overrides ReadOnly Property IsDirty() As Boolean
            Get
                ' A thread with no messages never reports dirty, even if its own fields changed.
                ' Otherwise either its own flag or a change tracked by the message list makes it
                ' dirty.
                If Me.Messages Is Nothing OrElse Me.Messages.Count() = 0 Then
                    Return False
                End If

                If MyBase.IsDirty Then
                    Return True
                End If

                Return Me.Messages.IsDirty
            End Get
        End Property

        ''' <summary>
        ''' This version stores nothing and always returns False; derived classes can override it.
        ''' </summary>
        Public Overridable Function Save() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.Save
            Return False
        End Function

        ''' <summary>
        ''' Builds an HTML table with one row per message. Each row holds a nested table of date,
        ''' type, read date, message text and any feedback answers.
        ''' </summary>
        Public Function FullThread() As String Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.FullThread
            Dim msb As StringBuilder = New StringBuilder
            Dim msg As Message
            Dim strUser As String
            Dim fb As Feedback
            ' The sort affects the loop order only if GetList returns the same list instance on
            ' each call.
            Me.Messages.GetList().Sort()

            For Each msg In Me.Messages.GetList()
                ' ParseTags runs first because ParseResult is read further down for the message
                ' text.
                msg.ParseTags()
                strUser = ""
                ' Message text is HTML-decoded, so its markup renders. Feedback answers below are
                ' HTML-encoded, so they appear as literal text.
                msb.Append("<tr><td style='border-bottom:1px dotted orange'>" & _
                    "	<table style=""font-family: Verdana, Geneva, Arial, Helvetica, sans-serif; font-size: 12px;"">" & _
                    "		<tr>" & _
                    "	    	<td valign=""top"" nowrap>Date:</td>" & _
                    "			<td>" & msg.CreateDate & "</td>" & _
                    "		</tr>" & _
                    "		<tr>" & _
                    "	    	<td valign=""top"" nowrap>Type:</td>" & _
                    "			<td>" & msg.TypeText & "</td>" & _
                    "		</tr>" & _
                    "		<tr>" & _
                    "			<td valign=""top"" nowrap>User Read Date:</td>" & _
                    "			<td>" & msg.LastReadDate & "</td>" & _
                    "		</tr>" & _
                    "		<tr>" & _
                    "			<td valign=""top"" nowrap>Message:</td>" & _
                    "			<td>" & System.Web.HttpUtility.HtmlDecode(msg.ParseResult.TextOut) & "</td>" & _
                    "		</tr>")
                If Not msg.Feedbacks Is Nothing AndAlso msg.Feedbacks.Count() > 0 Then
                    ' The date row shows only the first feedback's CreateDate, however many
                    ' answers follow.
                    msb.Append("		<tr>" & _
                        "			<td style=""border-top:solid 1px silver;"" valign=""top"">Feedback Dt</td>" & _
                        "			<td style=""border-top:solid 1px silver;"">" & msg.Feedbacks(0).CreateDate & "</td>" & _
                        "		</tr>")
                    For Each fb In msg.Feedbacks
                        msb.Append("		<tr>" & _
                            "			<td valign=""top"">Response:</td>" & _
                            "			<td>" & System.Web.HttpUtility.HtmlEncode(fb.Answer) & "</td>" & _
                            "		</tr>")
                    Next
                End If
                msb.Append("	</table></td></tr>")
            Next
            Return "<table width=""100%"">" & msb.ToString & "</table>"
        End Function

		''' <summary>
		''' Writes fields in the order ReadFrom expects: detail byte, ID, old ID, six related IDs,
		''' contact ID, the message list, then status. The detail level does not change which thread
		''' fields are written; it is only passed on to the message list.
		''' </summary>
		Public Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.WriteTo
            bw.Write(CType(DetailLevel, Byte))
			bw.Write(_id)
			bw.Write(_oldID)

            ' A live object's ID wins over the cached one. For example, with no Order set and a
            ' cached _orderID of 57, the value 57 is written.
            If _account Is Nothing Then
				bw.Write(_accountID)
			Else
				bw.Write(_account.ID)
			End If

			If _order Is Nothing Then
				bw.Write(_orderID)
			Else
				bw.Write(_order.OrderID)
			End If

			If _orderItem Is Nothing Then
				bw.Write(_orderItemID)
			Else
				bw.Write(_orderItem.OrderItemID)
			End If

            If _ticket Is Nothing Then
                bw.Write(_ticketID)
            Else
                bw.Write(_ticket.ID)
            End If

            If _rma Is Nothing Then
				bw.Write(_rmaID)
			Else
				bw.Write(_rma.ID)
			End If

            If _supplier Is Nothing Then
                bw.Write(_supplierID)
            Else
                bw.Write(_supplier.ID)
            End If

            bw.Write(_contactID)

            ' _messages must be set before this call. The list writes its own block into the same
            ' stream, between the contact ID and the status.
            _messages.WriteTo(bw, DetailLevel)
            bw.Write(CInt(Me.Status))
        End Sub

        Public Sub ReadFrom(ByVal br As BinaryReader, ByVal parent As BELRAVEL.BELRAVELInterfaces.IMessageThreadList) Implements BELRAVEL.BELRAVELInterfaces.IMessageThread.ReadFrom
            Dim dl As eDetailLevel
            _parent = parent

            ' The detail byte is consumed to keep reading aligned with what WriteTo produced.
            dl = br.ReadByte()
            _id = br.ReadInt32()
            _oldID = br.ReadInt32()
            _accountID = br.ReadInt32()
            ' The Integer is converted to Boolean here, so only a nonzero ID is pushed onto an
            ' object that is already attached. A zero ID leaves the object untouched, and no new
            ' object is ever created. The same pattern repeats for each related entity below.
            If _account IsNot Nothing AndAlso _accountID Then
                _account.ID = _accountID
            End If

            _orderID = br.ReadInt32()
            If _order IsNot Nothing AndAlso _orderID Then
                _order.OrderID = _orderID
            End If

            _orderItemID = br.ReadInt32()
            If _orderItem IsNot Nothing AndAlso _orderItemID Then
                _orderItem.OrderItemID = _orderItemID
            End If

            _ticketID = br.ReadInt32()
            If _ticket IsNot Nothing AndAlso _ticketID Then
                _ticket.ID = _ticketID
            End If

            _rmaID = br.ReadInt32()
            If _rma IsNot Nothing AndAlso _rmaID Then
                _rma.ID = _rmaID
            End If

            _supplierID = br.ReadInt32()
            If _supplier IsNot Nothing AndAlso _supplierID Then
                _supplier.ID = _supplierID
            End If

            _contactID = br.ReadInt32()

            ' A list is created on demand so a freshly constructed thread can be loaded. The
            ' thread then passes itself as the parent of the messages it reads.
            If _messages Is Nothing Then
                _messages = New MessageList()
            End If

            _messages.ReadFrom(br, Me)

            ' Status is restored last, matching its position at the end of WriteTo's output.
            Me.Status = CType(br.ReadInt32(), eStatus)
        End Sub

#End Region

    End Class
End Namespace
