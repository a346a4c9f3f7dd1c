' Holds mass-mail jobs for one mailbox, finds them by ID or description, and streams them as a
' count-prefixed sequence of job records. NewJob creates each job as NewEntry with a negative ID
' from GetNewID, the current time as its creation date and no creator. ReadFrom creates every
' incoming job this way before the job reads its own data. Load and Save have empty Overridable
' bodies that return False, so a derived class supplies storage.
Imports BELRAVEL

Namespace Email
    Public Class MassMailJobList
        Implements BELRAVELInterfaces.IMassMailJobList

        Protected all As New ArrayList
        ''' <summary>
        ''' Set only through the Mailbox property; ReadFrom does not change it.
        ''' </summary>
        Protected _mailbox As BELRAVELInterfaces.IMailbox

        Public Function Count() As Long Implements BELRAVELInterfaces.IMassMailJobList.Count
            Return all.Count
        End Function

        Public Function Delete(ByVal Job As BELRAVELInterfaces.IMassMailJob) As Boolean Implements BELRAVELInterfaces.IMassMailJobList.Delete
            ' Only the status changes; the job stays in the list and a full WriteTo still writes
            ' it.
            CType(Job, SingleBase).Status = eStatus.Deleted
            Return True
        End Function

        Public Function GetList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IMassMailJobList.GetList
            Return all
        End Function

        Public ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IMassMailJobList.IsDirty
            Get
                ' Any dirty job makes the list dirty; an empty list is not.
                For Each Job As BELRAVELInterfaces.IMassMailJob In GetList()
                    If CType(Job, ISingleBase).IsDirty Then
                        Return True
                    End If
                Next
                Return False
            End Get
        End Property

        Public ReadOnly Property Item(ByVal ID As Long) As BELRAVELInterfaces.IMassMailJob Implements BELRAVELInterfaces.IMassMailJobList.Item
            Get
                For Each Job As BELRAVELInterfaces.IMassMailJob In all
                    If Job.ID = ID Then
                        Return Job
                    End If
                Next
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Item(ByVal Description As String) As BELRAVELInterfaces.IMassMailJob Implements BELRAVELInterfaces.IMassMailJobList.Item
            Get
                For Each Job As BELRAVELInterfaces.IMassMailJob In all
                    ' Jobs are matched on description with =, so when two jobs share a description
                    ' the earlier one is returned.
                    If Job.Description = Description Then
                        Return Job
                    End If
                Next
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Loads all MassMailjobs between FromDate and ToDate, Messages need to be loaded separately
        ''' </summary>
        ''' <param name="FromDate"></param>
        ''' <param name="ToDate"></param>
        ''' <returns>true if successfull else false</returns>
        ''' <remarks></remarks>
        Public Overridable Function Load(ByVal FromDate As Date, ByVal ToDate As Date) As Boolean Implements BELRAVELInterfaces.IMassMailJobList.Load
        End Function

        Public Property Mailbox() As BELRAVELInterfaces.IMailbox Implements BELRAVELInterfaces.IMassMailJobList.Mailbox
            Get
                Return _mailbox
            End Get
            Set(ByVal value As BELRAVELInterfaces.IMailbox)
                _mailbox = value
            End Set
        End Property

        Public Overridable Function NewJob() As BELRAVELInterfaces.IMassMailJob Implements BELRAVELInterfaces.IMassMailJobList.NewJob
            NewJob = New MassMailJob
            ' The job is NewEntry from the start. It is not added to the list here, so the caller
            ' must add it before the next NewJob or both get the same ID.
            CType(NewJob, ISingleBase).Status = eStatus.NewEntry
            NewJob.ID = GetNewID()
            NewJob.Parent = Me
            ' Now is the local machine time at the moment the job object is created.
            NewJob.CreateDate = Now
            NewJob.CreateBy = Nothing
        End Function

        Protected Function GetNewID() As Integer
            ' Job IDs {12, -4, -7} give -8, and an empty list gives -1.
            Dim Min As Integer = 0
            For Each Job As BELRAVELInterfaces.IMassMailJob In GetList()
                If Job.ID < Min Then Min = Job.ID
            Next
            Min -= 1
            GetNewID = Min
        End Function

        ''' <summary>
        ''' Saves changes to database
        ''' </summary>
        ''' <returns>true if successfull else false</returns>
        ''' <remarks></remarks>
        Public Overridable Function Save() As Boolean Implements BELRAVELInterfaces.IMassMailJobList.Save
        End Function

        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IMassMailJobList.WriteTo
            Dim al As ArrayList
            Dim job As BELRAVELInterfaces.IMassMailJob

            ' Modified writes dirty jobs only; for example, five jobs with two dirty write 2 and
            ' then those two records.
            If DetailLevel = eDetailLevel.Modified Then
                al = New ArrayList
                For Each job In all
                    If CType(job, ISingleBase).IsDirty Then al.Add(job)
                Next
            Else
                al = Me.all
            End If

            bw.Write(al.Count)

            For Each job In al
                job.WriteTo(bw, DetailLevel)
            Next
        End Sub

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVELInterfaces.IMailbox) Implements BELRAVELInterfaces.IMassMailJobList.ReadFrom
            Dim count As Integer = br.ReadInt32
            Dim job As BELRAVELInterfaces.IMassMailJob
            ' Jobs are appended to whatever the list already holds, and each job receives this
            ' list in its own ReadFrom.
            For i As Integer = 0 To count - 1
                job = NewJob()
                job.ReadFrom(br, Me)
                all.Add(job)
            Next
        End Sub
    End Class

End Namespace
