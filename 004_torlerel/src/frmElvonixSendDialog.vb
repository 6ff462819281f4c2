' Sends each selected record set (CEwidencja) to a URL through a CElvonixSend object and shows
' that object's events in a status label, a progress bar and a cancel button. Start creates the
' sender, refuses to run while it reports InProgress, builds one job per record set with BuildJobs
' and starts them. The event handlers update controls only through the Set helpers, which marshal
' to the form's thread with Invoke. Cancelling works by turning a flag on: the progress and error
' handlers pass it back to the sender, and mvarStatus decides the final message.
Imports PVDbControls

Public Class frmElvonixSendDialog

    Enum eStatus
        None = 0
        Cancel = 1
        [Error] = 2
    End Enum
    ''' <summary>
    ''' Set only by the cancel button and never reset here; it is returned to the sender through the
    ''' ByRef CancelJob argument of every progress and error event.
    ''' </summary>
    Dim mvarCancel As Boolean = False
    ''' <summary>
    ''' Cancel and Error overwrite each other, so the later of the two events wins; nothing resets
    ''' it to None, so one failed job still gives the error message at the end.
    ''' </summary>
    Dim mvarStatus As eStatus = eStatus.None

    ''' <summary>
    ''' MdiParent is assigned only when ObjApp exists; otherwise the form opens as a standalone
    ''' window.
    ''' </summary>
    Public Sub New()

        ' To stan wymagany przez Projektanta formularzy systemu Windows.
        InitializeComponent()

        ' Tutaj należy umieścić kod inicjalizujący znajdujący się
        ' po wywołaniu funkcji InitializeComponent().
        If Not IsNothing(ObjApp) Then Me.MdiParent = ObjApp.FrmMdi
    End Sub

    Public Function Start(lStrUrl As String, lObjEwidencje As Collection, lObjINetExportParams As CINetExportParams, lStrPwd As String) As CRet

        Dim lColJobs As New Collection

        Dim lRet As CRet = New CRet

        ' Each call replaces the previous sender, and the WithEvents field moves all handlers to
        ' the new object; InProgress is then read from that new instance.
        ElvonixSend = New CElvonixSend(lStrUrl)

        If ElvonixSend.InProgress Then
            lRet = New CRet(False, "Trwa aktualizacja danych.")
        Else

            lColJobs = BuildJobs(lObjEwidencje, lObjINetExportParams, lStrPwd)

            ' An empty selection returns a failed CRet without starting anything.
            If lColJobs.Count > 0 Then
                ElvonixSend.Jobs = lColJobs
                ElvonixSend.Start()
            Else
                lRet = New CRet(False, "Nie wybrano ewidencji.")
            End If
        End If

        ' A successful result only means the jobs were started; their outcomes arrive through the
        ' ElvonixSend events.
        Return lRet

    End Function

    
    ''' <summary>
    ''' Creates one job per record set in collection order, passing the export parameters, their Rok
    ''' value and the password; an element that is not a CEwidencja makes the For Each throw.
    ''' </summary>
    Private Function BuildJobs(lObjEwidencje As Collection, lObjINetExportParams As CINetExportParams, lStrPwd As String) As Collection

        Dim lColJobs As New Collection

        Dim lRet As New CRet

        For Each ewid As CEwidencja In lObjEwidencje
            Dim lObjElvonixJob As New CElvonixSend.CElvonixJob(ewid, lObjINetExportParams, lObjINetExportParams.Rok, lStrPwd)
            lColJobs.Add(lObjElvonixJob)
        Next
        Return lColJobs
    End Function

    Dim WithEvents ElvonixSend As CElvonixSend

    ''' <summary>
    ''' Chooses the final text from mvarStatus, e.g. two jobs where the first fails and the second
    ''' succeeds still end with the error message.
    ''' </summary>
    Private Sub ElvonixSend_AllJobsComplete() Handles ElvonixSend.AllJobsComplete
        SetBtCancelEnabled(False)
        Select Case mvarStatus
            Case eStatus.Cancel
                SetTextCurJob("Operacja przerwana przez użytkownika!")
            Case eStatus.Error
                SetTextCurJob("Zakończono z błędami!")
            Case Else
                SetTextCurJob("Zakończono")
        End Select
    End Sub

    Private Sub ElvonixSend_JobCancel(lObjElvonixJob As CElvonixSend.CElvonixJob) Handles ElvonixSend.JobCancel
        mvarStatus = eStatus.Cancel
        SetTextCurJob("Operacja anulowana")
    End Sub
    ''' <summary>
    ''' Percent goes straight to PrgBar.Value, so a value outside the bar's Minimum and Maximum
    ''' raises ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub ElvonixSend_JobComplete(lObjElvonixJob As CElvonixSend.CElvonixJob, Percent As Integer) Handles ElvonixSend.JobComplete
        SetTextCurJob("Zakończono: " & lObjElvonixJob.Ewidencja.Nazwa & ". " & lObjElvonixJob.Result)
        SetPrgBar(Percent)
    End Sub

    ''' <summary>
    ''' CancelJob follows only the user's cancel flag, not the error itself.
    ''' </summary>
    Private Sub ElvonixSend_JobError(lObjElvonixJob As CElvonixSend.CElvonixJob, ByRef CancelJob As Boolean) Handles ElvonixSend.JobError
        mvarStatus = eStatus.Error
        SetTextCurJob("Błąd : " & lObjElvonixJob.Ewidencja.Nazwa & ". " & lObjElvonixJob.Result)
        CancelJob = mvarCancel
    End Sub

    Private Sub ElvonixSend_JobProgress(lObjElvonixJob As CElvonixSend.CElvonixJob, ByRef CancelJob As Boolean) Handles ElvonixSend.JobProgress
        SetTextCurJob("Aktualizacja : " & lObjElvonixJob.Ewidencja.Nazwa)
        CancelJob = mvarCancel
    End Sub

    Private Sub ElvonixSend_JobStart(lObjElvonixJob As CElvonixSend.CElvonixJob) Handles ElvonixSend.JobStart
        SetTextCurJob("Aktualizacja : " & lObjElvonixJob.Ewidencja.Nazwa)
    End Sub


    Delegate Sub SetTextCallback(ByVal [text] As String)
    ''' <summary>
    ''' Invoke blocks the calling thread until the form's thread runs this same method again, where
    ''' InvokeRequired is false and the label is set directly.
    ''' </summary>
    Public Sub SetTextCurJob(ByVal Text As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.LblJobStatus.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetTextCurJob)
            Me.Invoke(d, New Object() {Text})
        Else
            Me.LblJobStatus.Text = Text
        End If
    End Sub

    Delegate Sub SetBtCancelEnabledCallback(ByVal value As Boolean)
    Public Sub SetBtCancelEnabled(ByVal value As Boolean)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.BtCancel.InvokeRequired Then
            Dim d As New SetBtCancelEnabledCallback(AddressOf SetBtCancelEnabled)
            Me.Invoke(d, New Object() {value})
        Else
            Me.BtCancel.Enabled = value
        End If
    End Sub

    Delegate Sub SetPrgBarCallback(ByVal value As Integer)
    Public Sub SetPrgBar(ByVal value As Integer)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.PrgBar.InvokeRequired Then
            Dim d As New SetPrgBarCallback(AddressOf SetPrgBar)
            Me.Invoke(d, New Object() {value})
        Else
            Me.PrgBar.Value = value
        End If
    End Sub

    ''' <summary>
    ''' The flag is set before CancelJob is called, so any progress or error event raised afterwards
    ''' also asks the sender to cancel.
    ''' </summary>
    Private Sub BtCancel_Click(sender As Object, e As EventArgs) Handles BtCancel.Click
        mvarCancel = True
        SetBtCancelEnabled(False)
        ElvonixSend.CancelJob()
    End Sub

    ''' <summary>
    ''' Only a result exactly equal to "OK" is listed as information; any other text becomes a
    ''' warning, and no window opens if no job has completed.
    ''' </summary>
    Private Sub BtResult_Click(sender As Object, e As EventArgs) Handles BtResult.Click
        Dim objInfoListItem As CInfoListItem
        Dim lFrmInfoList As frmInfoList

        Dim lColArch As New Collection
        For Each job As CElvonixSend.CElvonixJob In ElvonixSend.JobsCompleted
            If job.Result = "OK" Then
                objInfoListItem = New CInfoListItem(CInfoListItem.eInfoType.Info, job.Ewidencja.Nazwa & ". " & job.Result)
            Else
                objInfoListItem = New CInfoListItem(CInfoListItem.eInfoType.Uwaga, job.Ewidencja.Nazwa & ". " & job.Result)
            End If
            lColArch.Add(objInfoListItem)
        Next

        If lColArch.Count > 0 Then
            lFrmInfoList = New frmInfoList
            lFrmInfoList.Item = lColArch
            lFrmInfoList.Show()
            lFrmInfoList.PVSetFocus("DEFAULT")
        End If

    End Sub
End Class
