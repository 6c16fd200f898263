' Runs a junk-file search as a chain of threads and passes its result to the main form, and also
' provides time-based comparers for paths. mStartSchAllTmp resets the shared state and starts a
' thread that passes C:\Users to GTDRIR, then launches one search thread per enabled category,
' each filling its own ArrayList. When the shared counter completes, a sort thread hands the lists
' to MainPrimDGV and stores the total. The finish step is marshalled onto the UI thread, where the
' total is published, lists and threads are cleared, and the result is either erased or saved. All
' of this state lives in shared fields that each new search resets first.
Imports System.IO
Namespace W8_Sidebar
''' <summary>
''' Orders items by the last write time of the path that each one's ToString gives, for sorts that
''' take an IComparer.
''' </summary>
Public NotInheritable Class mFileInfoComparerS
    Implements IComparer
    Public Function Compare(x As Object, y As Object) As Integer _
        Implements IComparer.Compare

        ' Evaluate the attributes of x and y
        ' and return -1, 0, or 1.
        Dim si As String = x.ToString
        Dim sii As String = y.ToString

        ' Neither FileInfo reads the disk until LastWriteTime is asked for; a path that does not
        ' exist gets the platform's placeholder time, which is earlier than any real file time, so
        ' it sorts first rather than throwing.
        Dim xi As New FileInfo(si)
        Dim yi As FileInfo = New FileInfo(sii)
        Return DateTime.Compare(xi.LastWriteTime, yi.LastWriteTime)
    End Function 'Compare

    ''' <summary>
    ''' Same idea by directory creation time; it is not part of IComparer, so callers must call it
    ''' by name.
    ''' </summary>
    Public Function CompareDir(x As Object, y As Object) As Integer
        Dim si As String = x.ToString
        Dim sii As String = y.ToString
        Dim xi As New DirectoryInfo(si)
        Dim yi As New DirectoryInfo(sii)
        Return DateTime.Compare(xi.CreationTime, yi.CreationTime)
    End Function 'CompareDir
    ''' <summary>
    ''' Reports True when the file cannot be opened for reading with no sharing; any failure,
    ''' including a missing file or denied access, also counts as in use.
    ''' </summary>
    Private Shared Function FilIsInUse(ByRef delstr As String) As Boolean
        ' Return False if the file is NOT in use
        Dim freturnvalue As Boolean = True
        Try
            ' FileShare.None makes the open fail while any other handle to the file is open, which
            ' is the test itself; on success the stream is closed at once, so the check leaves no
            ' handle behind.
            Dim fs As System.IO.FileStream = System.IO.File.Open(delstr, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            freturnvalue = False
            fs.Close()
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

End Class

''' <summary>
''' Holds every step of a search as shared members; the private constructor means it is never
''' instantiated.
''' </summary>
Public NotInheritable Class JunkFromMain
    Public Delegate Sub JunkSearchFinishedCallback()
    ''' <summary>
    ''' Counts skipped or finished categories; mQitAllTrd starts the sort when it reaches 8, and
    ''' both SetSearcherValuesToZero and PartialCleanAfterJunkSearch put it back to 0.
    ''' </summary>
    Public Shared mFallAll As Integer = 0
    Private Shared mRemDupl As Threading.Thread
    ''' <summary>
    ''' Read by ExecutingMresults: the value "GoErraseJunk" sends a finished search straight to
    ''' erasing instead of saving the list.
    ''' </summary>
    Public Shared OptionalErraser As String = ""
    Public Shared mADFG As Threading.Thread
    Public Shared mAllTemporaryFiles, mTempIntFilesTH, mHistoryFiles, mCookiFiles, mErrorFiles, mWinlogFiles, mDownWinUpdateFiles, mTemporaryJFiles As Threading.Thread
    ''' <summary>
    ''' Hidden list box handed to MainPrimDGV along with the category lists;
    ''' CleanArraysAfterAnalyzeFromMain disposes it at the end of a run.
    ''' </summary>
    Private Shared mJunksListBx As New ListBox
    ''' <summary>
    ''' The category lists taking part in the current run, registered by mConditionalRun and passed
    ''' whole to MainPrimDGV.
    ''' </summary>
    Private Shared mListOfTempList As New List(Of ArrayList)
    Public Shared mSortingJunkLST As Threading.Thread
    Private Shared marrTempIntFiles, marrHistoryFiles, marrCookiFiles, marrErrorFiles, marrWinlogFiles, marrDownWinUpdateFiles, marrAllTemporaryFiles, marrTemporaryJFiles As New ArrayList
    ''' <summary>
    ''' Total returned by MainPrimDGV for the last run, copied to the main form and the file monitor
    ''' when the search ends.
    ''' </summary>
    Public Shared mfqr As Long = 0
    Private Sub New()

    End Sub

    Private Shared Function GetUserDir() As String

        Dim mytst1x As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim untrimmedTstring As String = mytst1x
        Dim trimmedSt1ances As String()
        ' Only the text before "Roaming" is kept, so "C:\Users\x\AppData\Roaming" gives
        ' "C:\Users\x\AppData\".
        trimmedSt1ances = untrimmedTstring.Split(New String() {"Roaming"}, StringSplitOptions.None)

        Dim filteredString As String
        ' With no "Roaming" in the path, element 0 is the whole path; the Trim strips R characters
        ' from either end, which removes nothing from a path ending in a backslash.
        filteredString = trimmedSt1ances(0).Trim(New Char() {"R"c})
        Return filteredString
    End Function
    ''' <summary>
    ''' Releases the memory of a finished run: didarray, every registered list, all eight category
    ''' lists and the hidden list box. Threads still running are aborted first, so none keeps adding
    ''' to a list while it is cleared.
    ''' </summary>
    Public Shared Sub CleanArraysAfterAnalyzeFromMain()
        Dim mmNoProb As Boolean = CloseAllThreads.mTryClosingThreads
        GetJunkFilesAndFolders.didarray.Clear()
        GetJunkFilesAndFolders.didarray.Capacity = 1
        GetJunkFilesAndFolders.didarray.TrimToSize()

        For Each mdByte As ArrayList In mListOfTempList
            mdByte.Clear()
            ' Capacity 1 is accepted only because Clear has just made Count 0; a capacity below
            ' Count would throw.
            mdByte.Capacity = 1
            mdByte.TrimToSize()
            Application.DoEvents()
        Next

        ' Cleared again by name because a category skipped in this run was never registered in
        ' mListOfTempList.
        marrTempIntFiles.Clear()
        marrHistoryFiles.Clear()
        marrCookiFiles.Clear()
        marrErrorFiles.Clear()
        marrWinlogFiles.Clear()
        marrDownWinUpdateFiles.Clear()
        marrAllTemporaryFiles.Clear()
        marrTemporaryJFiles.Clear()
        mJunksListBx.Items.Clear()

        mJunksListBx.Refresh()
        mJunksListBx.Dispose()
        mListOfTempList.Clear()
        mListOfTempList.Capacity = 1
        mListOfTempList.TrimExcess()

        Application.DoEvents()


    End Sub
    ''' <summary>
    ''' Prepares a new search by stopping leftover threads, zeroing counts and totals, setting the
    ''' user folder path, and emptying the result grid and lists. It returns False, so the caller
    ''' starts nothing, if stopping threads reports failure or anything else throws.
    ''' </summary>
    Public Shared Function SetSearcherValuesToZero() As Boolean
        Try

            Dim mmNoProb As Boolean = CloseAllThreads.mTryClosingThreads
            If mmNoProb = True Then

                GetJunkFilesAndFolders.IsMVisible = False 'sets the visibility to false , in order to show the form
                GetJunkFilesAndFolders.XX = 0 'sets to zero no of files and folders found
                GetJunkFilesAndFolders.XSZ = 0 'set to zero garbage size
                mfqr = 0
                Form1.NumGarbSize = 0
                GetJunkFilesAndFolders.CurrUsrDirPath = GetUserDir() 'sets the user directory path
                Try
                    ' Each clearing step has its own Try, so a failure there still lets the
                    ' remaining resets run and the method return True.
                    Form1.BKKDgv.Rows.Clear()
                Catch ex As Exception


                Finally
                    Form1.BKKDgv.Refresh()
                End Try
                Application.DoEvents()

                Try
                    mJunksListBx.Items.Clear()     'clears the hiden listbox that sorts bytes 
                Catch ex As Exception

                End Try
                Try
                    If mListOfTempList.Count > 0 Then
                        For Each marr As ArrayList In mListOfTempList
                            Try
                                marr.Clear()
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                Catch ex As Exception

                End Try
                ' Only the references are dropped; the lists themselves are the shared category
                ' fields, which mConditionalRun registers again.
                mListOfTempList.Clear()
                ' Must be zero before mConditionalRun begins counting, or the sort would start too
                ' early or never.
                mFallAll = 0
                Return True

            Else
                Return False
            End If


        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Entry point of a search. After a successful reset it empties the category lists, runs
    ''' RBSizeAndCount.Main on the calling thread, and only then starts the background starter
    ''' thread.
    ''' </summary>
    Public Shared Sub mStartSchAllTmp()
        If SetSearcherValuesToZero() = True Then

            marrTempIntFiles.Clear()
            marrHistoryFiles.Clear()
            marrCookiFiles.Clear()
            marrErrorFiles.Clear()
            marrWinlogFiles.Clear()
            marrDownWinUpdateFiles.Clear()
            marrAllTemporaryFiles.Clear()
            marrTemporaryJFiles.Clear()
            Application.DoEvents()
            W8_Sidebar.RBSizeAndCount.Main()

            ' A background thread, so an unfinished search does not keep the process alive when
            ' the application closes.
            mADFG = New Threading.Thread(AddressOf mStartSearchingForJunk)
            mADFG.IsBackground = True
            mADFG.Priority = Threading.ThreadPriority.Highest
            mADFG.Start()


        End If
    End Sub

    Private Shared Sub mStartSearchingForJunk()
        ' GTDRIR finishes before any category search is launched; the launch itself runs on a pool
        ' thread, and this thread then ends.
        GetJunkFilesAndFolders.GTDRIR("C:\Users")
        Threading.ThreadPool.QueueUserWorkItem(AddressOf mConditionalRun)
    End Sub
    ''' <summary>
    ''' Reads each of the seven clean options on the main form once; for an enabled option it
    ''' creates a thread, registers that option's list and starts the thread.
    ''' </summary>
    Private Shared Sub mConditionalRun()
        mAllTemporaryFiles = New Threading.Thread(AddressOf jAllTempoFiles)
        mAllTemporaryFiles.IsBackground = True
        mAllTemporaryFiles.Priority = Threading.ThreadPriority.Highest
        ' Each list joins mListOfTempList before its thread starts, so the sort sees only the
        ' categories searched in this run, in launch order. The all-temporary search starts last, once
        ' the skipped categories are counted, so that its end is never checked against a lower count.
        mListOfTempList.Add(marrAllTemporaryFiles)

        If Form1.clninttemp = True Then
            mTempIntFilesTH = New Threading.Thread(AddressOf jTempInternetFiles)
            mTempIntFilesTH.IsBackground = True
            mTempIntFilesTH.Priority = Threading.ThreadPriority.Highest
            mListOfTempList.Add(marrTempIntFiles)
            mTempIntFilesTH.Start()
        Else
            mQitAllTrd()
        End If
        If Form1.clnhist = True Then

            mHistoryFiles = New Threading.Thread(AddressOf jHistoFiles)
            mHistoryFiles.IsBackground = True
            mHistoryFiles.Priority = Threading.ThreadPriority.Highest
            mListOfTempList.Add(marrHistoryFiles)
            mHistoryFiles.Start()
        Else
            mQitAllTrd()
        End If

        If Form1.clncooki = True Then

            mCookiFiles = New Threading.Thread(AddressOf jCokiesFiles)
            mCookiFiles.IsBackground = True
            mCookiFiles.Priority = Threading.ThreadPriority.Highest
            mListOfTempList.Add(marrCookiFiles)
            mCookiFiles.Start()
        Else
            mQitAllTrd()
        End If

        If Form1.clnerr = True Then

            mErrorFiles = New Threading.Thread(AddressOf jErrFiles)
            mErrorFiles.IsBackground = True
            mErrorFiles.Priority = Threading.ThreadPriority.Highest
            mListOfTempList.Add(marrErrorFiles)
            mErrorFiles.Start()
        Else
            mQitAllTrd()
        End If

        If Form1.clnwinlog = True Then

            mWinlogFiles = New Threading.Thread(AddressOf jWindowslogFiles)
            mWinlogFiles.IsBackground = True
            mWinlogFiles.Priority = Threading.ThreadPriority.Highest
            mListOfTempList.Add(marrWinlogFiles)
            mWinlogFiles.Start()
        Else
            mQitAllTrd()
        End If

        If Form1.clnwinupdat = True Then

            mDownWinUpdateFiles = New Threading.Thread(AddressOf jDownloadedWinUpdateFiles)
            mDownWinUpdateFiles.IsBackground = True
            mDownWinUpdateFiles.Priority = Threading.ThreadPriority.Highest
            mListOfTempList.Add(marrDownWinUpdateFiles)
            mDownWinUpdateFiles.Start()
        Else
            mQitAllTrd()
        End If

        If Form1.clntmp = True Then

            mTemporaryJFiles = New Threading.Thread(AddressOf jTempJFiles)
            mTemporaryJFiles.IsBackground = True
            mTemporaryJFiles.Priority = Threading.ThreadPriority.Highest
            mListOfTempList.Add(marrTemporaryJFiles)
            mTemporaryJFiles.Start()
        Else
            mQitAllTrd()
        End If
        mAllTemporaryFiles.Start()
    End Sub


    ''' <summary>
    ''' Each j method fills its own category list on its own thread, then queues its finishing call
    ''' on the thread pool, so the count is taken only after the list is complete.
    ''' </summary>
    Private Shared Sub jAllTempoFiles()
        GetJunkFilesAndFolders.ATFF(marrAllTemporaryFiles)
        Threading.ThreadPool.QueueUserWorkItem(AddressOf mAllTempQit)
    End Sub
    Private Shared Sub jTempInternetFiles()
        GetJunkFilesAndFolders.InterFF(marrTempIntFiles)
        Threading.ThreadPool.QueueUserWorkItem(AddressOf mTempIntQit)
    End Sub

    Private Shared Sub jHistoFiles()
        GetJunkFilesAndFolders.AllHist(marrHistoryFiles)
        Threading.ThreadPool.QueueUserWorkItem(AddressOf mHistoQit)
    End Sub
    Private Shared Sub jCokiesFiles()
        GetJunkFilesAndFolders.AllCoooky(marrCookiFiles)
        Threading.ThreadPool.QueueUserWorkItem(AddressOf mCokieQit)
    End Sub
    Private Shared Sub jErrFiles()
        GetJunkFilesAndFolders.AllErrFils(marrErrorFiles)
        Threading.ThreadPool.QueueUserWorkItem(AddressOf mErrQit)
    End Sub
    Private Shared Sub jWindowslogFiles()
        GetJunkFilesAndFolders.AllWinPlusLogs(marrWinlogFiles)
        Threading.ThreadPool.QueueUserWorkItem(AddressOf mWindowslogQit)
    End Sub
    Private Shared Sub jDownloadedWinUpdateFiles()
        GetJunkFilesAndFolders.AllDownWinUpdateFiles(marrDownWinUpdateFiles)
        Threading.ThreadPool.QueueUserWorkItem(AddressOf mDownWinUpdatQit)
    End Sub
    Private Shared Sub jTempJFiles()
        GetJunkFilesAndFolders.AllFiAndFo(marrTemporaryJFiles)
        Threading.ThreadPool.QueueUserWorkItem(AddressOf mTempJFilQit)
    End Sub
    ''' <summary>
    ''' Each Qit method only forwards to mQitAllTrd; there is one per category so that every search
    ''' thread has its own callback.
    ''' </summary>
    Private Shared Sub mAllTempQit()

        mQitAllTrd()
    End Sub
    Private Shared Sub mTempIntQit()
        mQitAllTrd()
    End Sub
    Private Shared Sub mHistoQit()
        mQitAllTrd()
    End Sub
    Private Shared Sub mCokieQit()
        mQitAllTrd()
    End Sub
    Private Shared Sub mErrQit()
        mQitAllTrd()
    End Sub
    Private Shared Sub mWindowslogQit()
        mQitAllTrd()
    End Sub
    Private Shared Sub mTempJFilQit()
        mQitAllTrd()
    End Sub

    Private Shared Sub mDownWinUpdatQit()
        mQitAllTrd()
    End Sub
    Private Shared Sub mQitAllTrd()
        ' The sort starts only when the counter reaches exactly 8: one slot for the all-temporary
        ' search, which always runs, and one for each of the seven optional categories. A skipped
        ' category counts when launching and a started one counts when its thread finishes. With
        ' three options off, launching leaves 3 and the five finished searches bring it to 8. The
        ' count goes up atomically, as searches end on several threads at once.
        If Threading.Interlocked.Increment(mFallAll) = 8 Then
            mSortingJunkLST = New Threading.Thread(AddressOf zSortingJunk)
            mSortingJunkLST.IsBackground = True
            mSortingJunkLST.Priority = Threading.ThreadPriority.Highest
            mSortingJunkLST.Start()
        End If
    End Sub
    ''' <summary>
    ''' Runs on its own thread once all categories are in. MainPrimDGV gets the hidden list box, the
    ''' registered lists and the result grid, and its return value becomes the run total before the
    ''' finish step is queued.
    ''' </summary>
    Private Shared Sub zSortingJunk()
        mfqr = GetJunkFilesAndFolders.MainPrimDGV(mJunksListBx, mListOfTempList, Form1.BKKDgv)
        Threading.ThreadPool.QueueUserWorkItem(AddressOf mShowingJResult)
    End Sub
    ''' <summary>
    ''' Runs PartialCleanAfterJunkSearch on the UI thread through the open main form; on the calling
    ''' pool thread, Form1 would be a new form of its own.
    ''' </summary>
    Public Shared Sub EndOfJunkSearch()
        ' Invoke blocks this pool thread until subOut has run on the UI thread; First throws if no
        ' Form1 is open, and nothing here catches that.
        Dim mOut As New JunkSearchFinisher
        Dim mdlgt As New JunkSearchFinishedCallback(AddressOf mOut.subOut)
        Application.OpenForms.OfType(Of Form1)().First().Invoke(mdlgt)
    End Sub
    ''' <summary>
    ''' Aborts search threads still running. A field that is still Nothing, as on the first search,
    ''' throws when ThreadState is read, and its own empty Catch skips it, so one thread's failure
    ''' never stops the checks on the rest.
    ''' </summary>
    Private NotInheritable Class CloseAllThreads
        Private Sub New()
        End Sub
        Public Shared Function mTryClosingThreads() As Boolean
            Try
                Try

                    ' Only a thread in the Running state, background or not, is aborted; one that is
                    ' sleeping, waiting or already finished is left alone.
                    If (mADFG.ThreadState And Not Threading.ThreadState.Background) = Threading.ThreadState.Running Then

                        mADFG.Abort()

                    End If
                Catch ex As Exception

                End Try
                Try

                    If (mAllTemporaryFiles.ThreadState And Not Threading.ThreadState.Background) = Threading.ThreadState.Running Then

                        mAllTemporaryFiles.Abort()

                    End If
                Catch ex As Exception


                End Try
                Try

                    If (mTempIntFilesTH.ThreadState And Not Threading.ThreadState.Background) = Threading.ThreadState.Running Then

                        mTempIntFilesTH.Abort()

                    End If
                Catch ex As Exception

                End Try
                Try

                    If (mHistoryFiles.ThreadState And Not Threading.ThreadState.Background) = Threading.ThreadState.Running Then

                        mHistoryFiles.Abort()

                    End If
                Catch ex As Exception

                End Try
                Try

                    If (mCookiFiles.ThreadState And Not Threading.ThreadState.Background) = Threading.ThreadState.Running Then

                        mCookiFiles.Abort()

                    End If
                Catch ex As Exception

                End Try
                Try

                    If (mErrorFiles.ThreadState And Not Threading.ThreadState.Background) = Threading.ThreadState.Running Then

                        mErrorFiles.Abort()

                    End If
                Catch ex As Exception

                End Try
                Try

                    If (mWinlogFiles.ThreadState And Not Threading.ThreadState.Background) = Threading.ThreadState.Running Then

                        mWinlogFiles.Abort()

                    End If
                Catch ex As Exception

                End Try
                Try

                    If (mDownWinUpdateFiles.ThreadState And Not Threading.ThreadState.Background) = Threading.ThreadState.Running Then

                        mDownWinUpdateFiles.Abort()

                    End If
                Catch ex As Exception
                End Try
                Try

                    If (mTemporaryJFiles.ThreadState And Not Threading.ThreadState.Background) = Threading.ThreadState.Running Then

                        mTemporaryJFiles.Abort()

                    End If
                Catch ex As Exception

                End Try
                Try

                    If (mSortingJunkLST.ThreadState And Not Threading.ThreadState.Background) = Threading.ThreadState.Running Then

                        mSortingJunkLST.Abort()

                    End If
                Catch ex As Exception

                End Try
                Try

                    If (mRemDupl.ThreadState And Not Threading.ThreadState.Background) = Threading.ThreadState.Running Then

                        mRemDupl.Abort()

                    End If
                Catch ex As Exception

                End Try
                Return True

            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class
    ''' <summary>
    ''' Gives the callback delegate an instance method to point at; it only forwards to
    ''' PartialCleanAfterJunkSearch.
    ''' </summary>
    Private NotInheritable Class JunkSearchFinisher
        Public Sub New()
        End Sub
        Public Sub subOut()
            JunkFromMain.PartialCleanAfterJunkSearch()
        End Sub
    End Class
    Private Shared Sub mShowingJResult()
        EndOfJunkSearch()
    End Sub
    ''' <summary>
    ''' Runs on the UI thread through EndOfJunkSearch. The run total goes to the main form and the
    ''' file monitor before the lists are cleared; then the counter is reset, threads are stopped
    ''' and the result is handed on.
    ''' </summary>
    Public Shared Sub PartialCleanAfterJunkSearch()

        Form1.NumGarbSize = mfqr
        FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = mfqr
        CleanArraysAfterAnalyzeFromMain()
        Application.DoEvents()
        GetJunkFilesAndFolders.R = Nothing
        Application.DoEvents()
        mFallAll = 0
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 7
        Form1.BKKDgv.Refresh()

        Dim mmNoProb As Boolean = CloseAllThreads.mTryClosingThreads
        ExecutingMresults()
    End Sub

    ''' <summary>
    ''' Chooses between erasing at once, when OptionalErraser is "GoErraseJunk", and saving the
    ''' found rows to a file before restarting the recycle watchers and the main form's after-search
    ''' work.
    ''' </summary>
    Public Shared Sub ExecutingMresults()
        If OptionalErraser = "GoErraseJunk" Then
            Form1.TryStartMainSterg()
            Exit Sub
        Else
            DoWriteGarbage()
            Form1.StartRecyWatchers(True)
            Form1.StartEverythingAfterSearch(Form1, New EventArgs)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Saves the result grid to FilesToBeErased.db under the documents folder, replacing any
    ''' earlier file; nothing is written when the grid has no rows.
    ''' </summary>
    Public Shared Sub DoWriteGarbage()
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 5
        Dim loginunt As String = Nothing
        Dim passunt As String = Nothing
        Dim reffunt As String = Nothing
        Dim recunt As String = Nothing
        Dim Y As String = Nothing
        Try
            If Form1.BKKDgv.Rows.Count > 0 Then
                ' If the W8 Sidebar\Searcher folder does not exist, the writer throws, and the
                ' outer Catch ends the method with no file written.
                Dim fileName As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\" + "Searcher\" + "FilesToBeErased.db"
                Using writer As New System.IO.StreamWriter(fileName, False)
                    For i As Integer = 0 To Form1.BKKDgv.Rows.Count - 1
                        Try
                            ' A cell whose Value is Nothing throws on ToString, and the inner
                            ' Catch drops just that row.
                            loginunt = Form1.BKKDgv.Rows(i).Cells(1).Value.ToString
                            passunt = Form1.BKKDgv.Rows(i).Cells(2).Value.ToString
                            reffunt = Form1.BKKDgv.Rows(i).Cells(3).Value.ToString
                            recunt = Form1.BKKDgv.Rows(i).Cells(4).Value.ToString
                            ' Column 0 is left out and each line starts with a comma: cells "a",
                            ' "b", "c" and "d" in columns 1 to 4 give ",a,b,c,d".
                            Y = "," & loginunt & "," & passunt & "," & reffunt & "," & recunt

                            writer.WriteLine(Y)
                            ' From this point every WriteLine is flushed to the file at once.
                            writer.AutoFlush = True
                        Catch ex As Exception

                        Finally
                            loginunt = Nothing
                            passunt = Nothing
                            reffunt = Nothing
                            recunt = Nothing
                            Y = Nothing
                        End Try
                    Next
                    writer.Close()
                End Using
            End If
        Catch ex As Exception
        Finally
            loginunt = Nothing
            passunt = Nothing
            reffunt = Nothing
            recunt = Nothing
            Y = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Calls SetFSWCDClassInvoker on the main form, then its after-search start handler with an
    ''' empty EventArgs.
    ''' </summary>
    Private Shared Sub CloseWritingJunk()
        Form1.SetFSWCDClassInvoker()
        Form1.StartEverythingAfterSearch(Form1, New EventArgs)
    End Sub
    ''' <summary>
    ''' Appends copies of firstdgv's rows, values included, to seconddgv. Values are written back to
    ''' seconddgv by the index i, so seconddgv must start empty for each new row to line up with its
    ''' source.
    ''' </summary>
    Public Shared Sub TransferDGVtoDGVfunction(ByVal firstdgv As DataGridView, ByVal seconddgv As DataGridView)
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 5
        ' Any exception ends the copy quietly, leaving the rows already added in place.
        Try
            ' Stops at Count - 2, so the last row is left out: 5 rows copy indices 0 to 3, and 0
            ' or 1 rows copy nothing.
            For i As Integer = 0 To firstdgv.Rows.Count - 2
                Dim r As DataGridViewRow = firstdgv.Rows(i)
                seconddgv.Rows.Add(TryCast(r.Clone, DataGridViewRow))
                For Each sobj As DataGridViewCell In r.Cells
                    ' Values are set cell by cell on the row just added, matched by column index.
                    seconddgv.Rows(i).Cells(sobj.ColumnIndex).Value = sobj.Value
                Next
                FSWOnCreatedOnDeletion.ClassInvokerStoper = 5
            Next

        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
