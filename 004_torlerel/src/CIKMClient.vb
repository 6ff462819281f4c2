''' <summary>
''' Runs queued CElvonixJob exports one at a time on a timer. Each dataset is built, then uploaded
''' asynchronously, and finished, failed or cancelled jobs are moved into JobsCompleted.
''' </summary>
Public Class CElvonixSend
    ''' <summary>
    ''' Pending jobs, read first-to-last by 1-based index; the timer thread and OnCancel both reach
    ''' it under mvarLock, so add jobs before Start or while holding no conflicting iteration.
    ''' </summary>
    Private mvarJobs As Collection
    Private mvarJobsCompleted As Collection
    ''' <summary>
    ''' Cleared only by Start; set by OnCancel or by a JobProgress/JobError handler, since the field
    ''' is passed ByRef to those events.
    ''' </summary>
    Private mvarCancel As Boolean = False
    ''' <summary>
    ''' True from RunJob until the upload reply, an error or a cancel arrives; while set, timer
    ''' ticks report progress instead of taking the next job.
    ''' </summary>
    Private mvarJobInProgress As Boolean = False
    Private mvarCurrentJob As CElvonixJob
    ''' <summary>
    ''' Guards both collections and mvarCurrentJob between the timer thread and the upload
    ''' completion callback.
    ''' </summary>
    Private ReadOnly mvarLock As New Object
    Private WithEvents Timer As System.Timers.Timer
    Private WithEvents PVElvonixClient As pvinetksiegi

    Public Event JobComplete(ByVal lObjElvonixJob As CElvonixJob, ByVal lPercent As Integer)
    Public Event JobStart(ByVal lObjElvonixJob As CElvonixJob)
    Public Event JobProgress(ByVal lObjElvonixJob As CElvonixJob, ByRef lCancelJob As Boolean)
    Public Event JobError(ByVal lObjElvonixJob As CElvonixJob, ByRef lCancelJob As Boolean)
    Public Event AllJobsComplete()
    Public Event JobCancel(ByVal lObjElvonixJob As CElvonixJob)

    Public Class CElvonixJob
        Private mvarEwidencja As CEwidencja
        Private mvarINetExportParams As CINetExportParams
        Private mvarRok As Integer = 0
        Private mvarPwd As String = ""
        Private mvarResult As String = ""


        Public Sub New()
        End Sub
        Public Sub New(ByVal lObjEwidencja As CEwidencja, lObjINetExportParams As CINetExportParams, ByVal lRok As Integer, lStrPwd As String)
            Me.mvarEwidencja = lObjEwidencja
            Me.mvarINetExportParams = lObjINetExportParams
            Me.mvarRok = lRok
            Me.mvarPwd = lStrPwd
        End Sub

        Friend Property Ewidencja() As CEwidencja
            Get
                Ewidencja = Me.mvarEwidencja
            End Get
            Set(ByVal value As CEwidencja)
                Me.mvarEwidencja = value
            End Set
        End Property

        Friend Property INetExportParams() As CINetExportParams
            Get
                INetExportParams = Me.mvarINetExportParams
            End Get
            Set(ByVal value As CINetExportParams)
                Me.mvarINetExportParams = value
            End Set
        End Property

        Friend Property Rok() As Integer
            Get
                Rok = Me.mvarRok
            End Get
            Set(ByVal value As Integer)
                Me.mvarRok = value
            End Set
        End Property

        Friend Property Pwd() As String
            Get
                Pwd = Me.mvarPwd
            End Get
            Set(ByVal value As String)
                Me.mvarPwd = value
            End Set
        End Property

        Friend Property Result() As String
            Get
                Result = Me.mvarResult
            End Get
            Set(ByVal value As String)
                Me.mvarResult = value
            End Set
        End Property

    End Class

    Friend Property Jobs() As Collection
        Get
            Jobs = Me.mvarJobs
        End Get
        Set(ByVal value As Collection)
            Me.mvarJobs = value
        End Set
    End Property

    Friend ReadOnly Property JobsCompleted() As Collection
        Get
            JobsCompleted = Me.mvarJobsCompleted
        End Get
    End Property

    Friend ReadOnly Property InProgress() As Boolean
        Get
            ' Stays True after the queue empties only until the tick that finds no job, which
            ' leaves the timer stopped.
            InProgress = Me.mvarJobInProgress Or Me.Timer.Enabled
        End Get
    End Property

    Public Sub New(ByVal lStrUrl As String)
        PVElvonixClient = New pvinetksiegi(lStrUrl)
        ' Ticks every 200 ms once Start is called; the constructor does not start it.
        Timer = New Timers.Timer(200)
        Me.mvarJobs = New Collection
        Me.mvarJobsCompleted = New Collection
    End Sub

    Public Sub Start()
        mvarCancel = False
        Timer.Start()
    End Sub

    ''' <summary>
    ''' Builds the dataset synchronously on the timer thread, then hands it to the asynchronous
    ''' upload; mvarJobInProgress is left True so later ticks wait for the reply.
    ''' </summary>
    Private Sub RunJob(ByVal lObjJob As CElvonixJob)
        Dim lObjRet As New CRet
        Dim lObjServerData As DataSet
        Dim lObjCINetClient As New CINetClient

        mvarJobInProgress = True
        RaiseEvent JobStart(lObjJob)


        lObjServerData = New DataSet("INetKsiegi")
        lObjRet = lObjCINetClient.FillDataSet(lObjServerData, lObjJob.Ewidencja, lObjJob.Ewidencja.Okresy.ItemByRok(lObjJob.Rok), lObjJob.INetExportParams, lObjJob.Pwd)
        ' A cancel that arrives while the dataset is being filled sends the job down the error
        ' path with the fill's status text instead of uploading it.
        If lObjRet.BResult And Not mvarCancel Then
            Try
                ' The job is passed as UserState. The reply arrives in
                ' PVElvonixClient_UpdateDataCompleted.
                PVElvonixClient.UpdateDataAsync(MdlMain.ObjApp.LicenseOwner.INetKod, lObjJob.Pwd, lObjServerData, lObjJob)
            Catch ex As Exception
                OnJobError(lObjJob, ex.Message)
            End Try
        Else
            OnJobError(lObjJob, lObjRet(0))
        End If
        lObjServerData = Nothing
    End Sub

    Private Sub Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer.Elapsed
        ' Stopping first keeps a slow RunJob or handler from overlapping the next Elapsed, which
        ' System.Timers.Timer would otherwise raise on another thread.
        Timer.Stop()
        If Not mvarJobInProgress Then
            Dim lObjNext As CElvonixJob = Nothing
            SyncLock mvarLock
                If mvarJobs.Count > 0 Then
                    ' Takes the oldest job (index 1) and removes it in the same lock, so a job is
                    ' never started twice.
                    lObjNext = mvarJobs(1)
                    mvarJobs.Remove(1)
                    mvarCurrentJob = lObjNext
                End If
            End SyncLock
            If Not IsNothing(lObjNext) Then
                RunJob(lObjNext)
                Timer.Start()
            Else
                RaiseEvent AllJobsComplete()
            End If
        Else
            ' Handlers may set the ByRef argument to True, which writes straight into mvarCancel;
            ' it is then acted on when the fill finishes or an error occurs.
            RaiseEvent JobProgress(mvarCurrentJob, mvarCancel)
            Timer.Start()
        End If
    End Sub

    Private Sub OnJobComplete(ByVal lObjJob As CElvonixJob)
        Dim lLngPercent As Integer = 0
        Dim lLngAllJobs As Integer = 0

        SyncLock mvarLock
            Me.mvarJobsCompleted.Add(lObjJob)
            ' The total counts every job handed to this sender so far, finished or not. With 2
            ' still queued and 2 completed it is 4, giving (4-2)/4*100 = 50; for 1 queued and 2
            ' completed, 66.67 is rounded to 67 on assignment to Integer.
            lLngAllJobs = Me.mvarJobs.Count + Me.mvarJobsCompleted.Count
            If lLngAllJobs > 0 Then
                lLngPercent = ((lLngAllJobs - Me.mvarJobs.Count) / lLngAllJobs) * 100
            End If
        End SyncLock
        RaiseEvent JobComplete(lObjJob, lLngPercent)

        ' Cleared last, so the next tick cannot start another job before JobComplete handlers have
        ' returned.
        mvarJobInProgress = False
    End Sub

    Private Sub OnJobError(ByVal lObjJob As CElvonixJob, ByVal lStrStatus As String)
        lObjJob.Result = lStrStatus
        ' Handlers decide via the ByRef flag whether this error cancels the whole queue or only
        ' this job.
        RaiseEvent JobError(lObjJob, mvarCancel)
        If mvarCancel Then
            If Me.PVElvonixClient.Url <> "" Then
            End If
            OnCancel()
        Else
            ' Without cancellation the failed job is recorded as completed and the remaining queue
            ' keeps running.
            SyncLock mvarLock
                Me.mvarJobsCompleted.Add(lObjJob)
            End SyncLock
            Me.PVElvonixClient.CancelAsync(Nothing)
        End If

        mvarJobInProgress = False
    End Sub

    Private Sub OnCancel()
        Dim lLngCount As Integer = 1
        Dim lObjJob As CElvonixJob
        Dim lObjCancelledJob As CElvonixJob

        ' Every unfinished job, current and queued, ends up in JobsCompleted with the same
        ' cancellation message as Result, and the queue is emptied.
        SyncLock mvarLock
            mvarCancel = True
            lObjCancelledJob = mvarCurrentJob
            If Not IsNothing(mvarCurrentJob) Then
                mvarCurrentJob.Result = "Operacja anulowana przez użytkownika."
                Me.mvarJobsCompleted.Add(mvarCurrentJob)
                mvarCurrentJob = Nothing
            End If

            For lLngCount = 1 To Me.mvarJobs.Count
                lObjJob = Me.mvarJobs.Item(lLngCount)
                lObjJob.Result = "Operacja anulowana przez użytkownika."
                Me.mvarJobsCompleted.Add(lObjJob)
            Next

            Me.mvarJobs.Clear()
            mvarJobInProgress = False
        End SyncLock


        ' Raised outside the lock; the argument is Nothing when no job was current.
        RaiseEvent JobCancel(lObjCancelledJob)
    End Sub

    Public Sub CancelJob()
        If Not IsNothing(PVElvonixClient) Then
            ' The current job is the UserState passed to UpdateDataAsync, so it identifies the
            ' pending call to abort.
            PVElvonixClient.CancelAsync(mvarCurrentJob)
            OnCancel()
        Else
            OnCancel()
        End If
        mvarJobInProgress = False
    End Sub

    Private Sub PVElvonixClient_UpdateDataCompleted(sender As Object, e As UpdateDataCompletedEventArgs) Handles PVElvonixClient.UpdateDataCompleted
        ' GetBaseException gives the innermost exception, whose message is usually the most
        ' specific.
        If Not IsNothing(e.Error) Then
            If Not IsNothing(e.Error.GetBaseException) Then
                OnJobError(e.UserState, e.Error.GetBaseException.Message)
            Else
                OnJobError(e.UserState, e.Error.Message)
            End If
        Else
            If e.Cancelled = True Then
                OnCancel()
            Else
                ' A successful reply is stored on mvarCurrentJob, the job RunJob started, rather
                ' than read from UserState.
                mvarCurrentJob.Result = e.Result
                OnJobComplete(mvarCurrentJob)
            End If
        End If
    End Sub
End Class

''' <summary>
''' Holds overall and per-job progress numbers and status texts, always replaced together by
''' SetProgress.
''' </summary>
Public Class CElvonixSendProgress
    Friend AllJobProgres As Integer = 0
    Friend CurJobProgres As Integer = 0
    Friend AllJobStatus As String = ""
    Friend CurJobStatus As String = ""

    Friend Sub SetProgress(ByVal lAllJobProgres As Integer, ByVal lCurJobProgres As Integer, ByVal lAllJobStatus As String, ByVal lCurJobStatus As String)
        Me.AllJobProgres = lAllJobProgres
        Me.CurJobProgres = lCurJobProgres
        Me.AllJobStatus = lAllJobStatus
        Me.CurJobStatus = lCurJobStatus
    End Sub
End Class
