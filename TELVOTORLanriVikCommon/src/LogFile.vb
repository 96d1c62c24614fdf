' Buffers log lines in memory and writes them to one file in a single pass when Flush or Close is
' called. Add passes each message through the current template, or stores it unchanged when
' Template is set to Nothing. With StartEndTemplate on, each batch opens with the template's start
' line and Flush closes it with the end line. The buffer is emptied after every Flush, so the next
' Add begins a new batch with a fresh start line.
Imports System.IO
Imports System.Collections.Generic
Imports System

Public Class LogFile

    Protected m_append As Boolean = True
    Protected m_logs As New List(Of String)()
    Protected m_filename As String = Nothing
    Protected m_startEndTemplate As Boolean = False

    Protected m_logFileTemplate As ILogFileTemplate = New LogFileTemplate()

    Public ReadOnly Property Filename() As String
        Get
            Return m_filename
        End Get
    End Property

    Public Property StartEndTemplate() As Boolean
        Get
            Return m_startEndTemplate
        End Get
        Set(ByVal value As Boolean)
            m_startEndTemplate = value
        End Set
    End Property

    Public WriteOnly Property Template() As ILogFileTemplate
        Set(ByVal value As ILogFileTemplate)
            m_logFileTemplate = value
        End Set
    End Property

    Public Sub New(ByVal filename As String, Optional ByVal append As Boolean = True, Optional ByVal startEndTemplate As Boolean = False)
        Me.m_filename = filename
        Me.m_append = append
        Me.m_startEndTemplate = startEndTemplate
    End Sub

    Public Sub Add(ByVal log As [String])

        ' A count of 0 marks the first line of a batch, so the start line appears once per flushed
        ' batch.
        If m_logs.Count = 0 AndAlso m_startEndTemplate AndAlso m_logFileTemplate IsNot Nothing Then
            m_logs.Add(m_logFileTemplate.GetStart())
        End If

        Dim s As String = Nothing
        If m_logFileTemplate IsNot Nothing Then
            s = m_logFileTemplate.GetLog(log)
        Else
            s = log
        End If

        m_logs.Add(s)
    End Sub

    Public Sub Flush()
        If m_logs.Count > 0 Then
            If m_startEndTemplate AndAlso m_logFileTemplate IsNot Nothing Then
                m_logs.Add(m_logFileTemplate.GetEnd())
            End If

            Try
                ' With m_append False the file is overwritten on every Flush, keeping only the
                ' latest batch. Exceptions from opening or writing are caught, and the buffer is
                ' cleared either way.
                Using sw As New StreamWriter(m_filename, m_append)
                    For Each l As String In m_logs
                        sw.WriteLine(l)
                    Next
                End Using
            Catch ex As Exception

            End Try

            m_logs.Clear()
        End If
    End Sub

    Public Sub Close()
        Me.Flush()
    End Sub
End Class
