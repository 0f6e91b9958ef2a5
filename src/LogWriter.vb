Option Strict Off
Imports System.IO  'le operazioni su file usano il namespace  IO 

''' <summary>
''' Appends error entries to one text file in the application folder.
''' </summary>
Module LogWriter
    Private LogFilePath As String = My.Application.Info.DirectoryPath.ToString()
    ''' <summary>
    ''' The name is fixed when the module loads, so a run past midnight keeps writing to the first
    ''' day's file. Colons are removed because Windows file names cannot contain them.
    ''' </summary>
    Private LogFileName As String = Replace(My.Application.Info.ProductName, " ", "_") + "_" + My.Application.Info.Version.ToString() + "_" + Replace(Replace(Now.Date.ToString(), ":", ""), "/", "-") + ".txt"

    Public Sub WriteRow(ByVal sender As String, ByVal e As String)
        Dim numFile As Integer
        numFile = FreeFile() 'assegno a numFile il primo file system libero 
        Dim strRow As String = ""
        Dim LogFileFullPath As String = ""
        Try
            'creo il path completo e il nome del file usuando vari Const e variabili 
            LogFileFullPath = LogFilePath + "\" + LogFileName

            'creo lo stream di scrittura su file
            Dim wrFile As StreamWriter = New StreamWriter(LogFileFullPath, True)

            ' Each entry is a time separator line, the sender line, then the error text.
            wrFile.WriteLine("-----------------------------" + Now.TimeOfDay.ToString() + "-----------------------------")
            wrFile.WriteLine(sender.ToString())
            wrFile.WriteLine(e.ToString())

            'Appendo le info dell'errore e della gestione 
            'chiudo lo stream su file, scaricando i buffer eventualmente ancora presenti.
            wrFile.Flush()
            wrFile.Close()
        Catch ex As Exception
            ' Logging failures are shown in a message box instead of passing to the caller.
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, ex.Source.ToString)
        End Try
        ' This sits outside the Try, so it runs even when the write failed.
        MainForm.LogFilePath = LogFileFullPath
    End Sub

End Module
