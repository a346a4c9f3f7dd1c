' Holds a list of email templates in an ArrayList and provides lookup by ID, a tag search across
' all templates, a dirty check and binary round-tripping. WriteTo writes an Int32 count followed
' by each template's own record. ReadFrom reads that count back and builds each entry through the
' overridable NewEmailTemplate, then lets the entry read itself with this list as context. Load
' and Save have empty bodies and return False unless a derived class overrides them.
Imports System.IO
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Email
   <Serializable()> _
  Public Class EmailTemplateList
    Implements BELRAVEL.BELRAVELInterfaces.IEmailTemplateList

#Region "  Member variables  "
    ' ===============================================================
    Protected _list As New ArrayList
#End Region


#Region "  Interface implementations  "
    ' ===============================================================


    Public Function Count() As Long Implements IEmailTemplateList.Count
      Return _list.Count
    End Function 'Count

    Public Function GetList() As System.Collections.ArrayList Implements BELRAVEL.BELRAVELInterfaces.IEmailTemplateList.GetList
      Return _list
    End Function

    ''' <summary>
    ''' Scans the list in order and returns the first template whose ID equals id, or Nothing when
    ''' no template matches.
    ''' </summary>
    Public ReadOnly Property Item(ByVal id As Long) As BELRAVEL.BELRAVELInterfaces.IEmailTemplate Implements BELRAVEL.BELRAVELInterfaces.IEmailTemplateList.Item
      Get
        For Each ET As IEmailTemplate In _list
          If ET.ID = id Then Return ET
        Next
        Return Nothing
      End Get
    End Property
    Public Overridable Function Load(ByVal Type As BELRAVEL.eEmailTemplateType) As Boolean Implements BELRAVEL.BELRAVELInterfaces.IEmailTemplateList.Load

    End Function
    Public Overridable Function Load() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IEmailTemplateList.Load

    End Function
    Public Overridable Function Save() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IEmailTemplateList.Save

    End Function
    ''' <summary>
    ''' Asks each template in list order for the tag and returns the first non-Nothing answer, so a
    ''' tag that two templates define resolves to the earlier one; returns Nothing if no template
    ''' has it.
    ''' </summary>
    ReadOnly Property GetTag(ByVal tag As String) As BELRAVEL.BELRAVELInterfaces.IEmailTag Implements BELRAVEL.BELRAVELInterfaces.IEmailTemplateList.GetTag
      Get

        'Make sure we have a list to search.
        If _list Is Nothing Then
          Load()
        End If

        For Each template As IEmailTemplate In _list
          Dim tmpTag As IEmailTag = template.GetTag(tag)
          If Not tmpTag Is Nothing Then
            Return tmpTag
          End If
        Next
        Return Nothing
      End Get
    End Property

    ''' <summary>
    ''' True when any template has a status other than Deleted or Saved; an empty list, or one
    ''' holding only saved and deleted templates, gives False.
    ''' </summary>
    ReadOnly Property IsDirty() As Boolean Implements IEmailTemplateList.IsDirty
      Get
        For Each template As IEmailTemplate In _list
          If template.Status <> BELRAVEL.eStatus.Deleted AndAlso _
             template.Status <> BELRAVEL.eStatus.Saved Then
            Return True
          End If
        Next
        Return False
      End Get
    End Property

    Public Overridable Function NewEmailTemplate() As BELRAVEL.BELRAVELInterfaces.IEmailTemplate
      Return New EmailTemplate()
    End Function
    ''' <summary>
    ''' With DirtyOnly, only templates whose IsDirty is True are written and the count covers just
    ''' that subset; any other level writes the live list itself.
    ''' </summary>
    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements IEmailTemplateList.WriteTo
      Dim lSave As New ArrayList
      If DetailLevel = eDetailLevel.DirtyOnly Then
        For Each item As IEmailTemplate In _list
          If item.IsDirty Then
            lSave.Add(item)
          End If
        Next
      Else
        lSave = _list
      End If
      ' Count is an Integer, so this writes the four-byte Int32 that ReadFrom reads back with
      ' ReadInt32.
      bw.Write(lSave.Count)
      For Each item As IEmailTemplate In lSave
        item.WriteTo(bw, DetailLevel)
      Next
    End Sub
    ''' <summary>
    ''' Appends to the existing list without clearing it, so reading twice into the same object
    ''' doubles the entries.
    ''' </summary>
    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements IEmailTemplateList.ReadFrom
      Dim count As Integer = br.ReadInt32
      For i As Integer = 0 To count - 1
        Dim item As IEmailTemplate = NewEmailTemplate()
        item.ReadFrom(br, Me)
        _list.Add(item)
      Next
    End Sub

#End Region

  End Class
End Namespace
