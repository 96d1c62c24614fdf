''' <summary>
''' Holds program and data paths read from an INI file, one pair per section, and shares one loaded
''' copy across callers. GetObject builds and loads the shared instance only on its first call;
''' later calls return the same object and ignore their file name argument. Load fills every path
''' field through Win32.GetPrivateProfileString and records the file it read, so a later Load with
''' no argument rereads that file. Clone makes an independent copy, and SetInstance swaps the object
''' in the shared field, which changes what every later GetObject returns.
''' </summary>
Public NotInheritable Class ybmcim
    Implements ICloneable

#Region "PUBLIC CONSTANTS"
    ''' <summary>
    ''' Default file name for GetObject; because it has no directory part, the Windows profile API
    ''' looks for it in the Windows directory, not the working directory.
    ''' </summary>
    Public Const Init As String = "YBMCIM.INI"
#End Region

#Region "PUBLIC PROGRAM PATH MEMBERS"
    ''' <summary>
    ''' Each field holds the Program key of one INI section; Load decides which section feeds which
    ''' field.
    ''' </summary>
    Public Excel_P       As String
    Public KTD_P         As String
    Public YGX_P         As String
    Public YSX_P         As String
    Public YKX_P         As String
    Public YHX_P         As String
    Public YPX_P         As String
    Public YKO_P         As String
    Public YSJ_P         As String
    Public YJX_P         As String
    Public YZX_P         As String
    Public YSK_P         As String
    Public YGK_P         As String
    Public AServer2_P    As String
    Public INP_No_P      As String
#End Region

#Region "PUBLIC DATA PATH MEMBERS"
    ''' <summary>
    ''' Each field holds the Data key of the same section that fills its _P partner, so both regions
    ''' and both Load blocks must change together when a section is added.
    ''' </summary>
    Public Excel_D       As String
    Public KTD_D         As String
    Public YGX_D         As String
    Public YSX_D         As String
    Public YKX_D         As String
    Public YHX_D         As String
    Public YPX_D         As String
    Public YKO_D         As String
    Public YSJ_D         As String
    Public YJX_D         As String
    Public YZX_D         As String
    Public YSK_D         As String
    Public YGK_D         As String
    Public AServer2_D    As String
    Public INP_No_D      As String
#End Region

#Region "PRIVATE MEMBERS"
    ''' <summary>
    ''' Shared object handed out by GetObject; it is Nothing until the first GetObject call, and
    ''' again after SetInstance(Nothing), which makes the next GetObject create and load a fresh
    ''' object.
    ''' </summary>
    Private Shared m_instance As ybmcim
    ''' <summary>
    ''' Path of the INI file last passed to Load; it is reused when Load gets no argument and
    ''' printed as the last line of ToString.
    ''' </summary>
    Private m_currentIniFilename As String
#End Region

#Region "PUBLIC METHODS"
    ''' <summary>
    ''' The argument matters only while no instance exists: GetObject("A.INI") followed by
    ''' GetObject("B.INI") returns the object loaded from A.INI, and B.INI is never read.
    ''' </summary>
    Public Shared Function GetObject(Optional ByVal iniFilename As String = Init) As ybmcim
        If m_instance Is Nothing Then
            m_instance = New ybmcim()
            m_instance.Load(iniFilename)
        End If

        Return m_instance
    End Function

    Public Sub Load(Optional ByVal filename As String = Nothing)
        ' One 256-character buffer serves all thirty reads, and each call overwrites what the
        ' previous one left. The API stops a value at 255 characters plus its terminator, so a
        ' longer path comes back cut short.
        Dim buff As New Text.StringBuilder(256)

        ' Passing a name replaces the remembered file for later reloads; passing nothing rereads
        ' the remembered file, which is still Nothing on an object that was never loaded.
        If filename Is Nothing Then
            filename = m_currentIniFilename
        Else
            m_currentIniFilename = filename
        End If

        ' A missing section or key returns the empty default, so a field can end up empty without
        ' any error being raised.
        Call Win32.GetPrivateProfileString("ｴｸｾﾙ", "Program", "", buff, buff.Capacity, filename)
        Excel_P = buff.ToString
        Call Win32.GetPrivateProfileString("共通管理", "Program", "", buff, buff.Capacity, filename)
        KTD_P = buff.ToString
        Call Win32.GetPrivateProfileString("外注管理", "Program", "", buff, buff.Capacity, filename)
        YGX_P = buff.ToString
        ' The pairing follows these calls, not the declaration order: this section fills YKX_P and
        ' the next one fills YSX_P, although YSX_P is declared first. The Data block below keeps
        ' the same pairing.
        Call Win32.GetPrivateProfileString("製造管理", "Program", "", buff, buff.Capacity, filename)
        YKX_P = buff.ToString
        Call Win32.GetPrivateProfileString("資材管理", "Program", "", buff, buff.Capacity, filename)
        YSX_P = buff.ToString
        Call Win32.GetPrivateProfileString("品質保証", "Program", "", buff, buff.Capacity, filename)
        YHX_P = buff.ToString
        Call Win32.GetPrivateProfileString("原価管理", "Program", "", buff, buff.Capacity, filename)
        YPX_P = buff.ToString
        Call Win32.GetPrivateProfileString("国際部販売管理", "Program", "", buff, buff.Capacity, filename)
        YKO_P = buff.ToString
        Call Win32.GetPrivateProfileString("受注販売管理", "Program", "", buff, buff.Capacity, filename)
        YJX_P = buff.ToString
        Call Win32.GetPrivateProfileString("製品情報", "Program", "", buff, buff.Capacity, filename)
        YSJ_P = buff.ToString
        Call Win32.GetPrivateProfileString("在庫管理", "Program", "", buff, buff.Capacity, filename)
        YZX_P = buff.ToString
        Call Win32.GetPrivateProfileString("総務経理管理", "Program", "", buff, buff.Capacity, filename)
        YSK_P = buff.ToString
        Call Win32.GetPrivateProfileString("技術開発", "Program", "", buff, buff.Capacity, filename)
        YGK_P = buff.ToString
        Call Win32.GetPrivateProfileString("AutoServer2", "Program", "", buff, buff.Capacity, filename)
        AServer2_P = buff.ToString
        Call Win32.GetPrivateProfileString("登録No.管理", "Program", "", buff, buff.Capacity, filename)
        INP_No_P = buff.ToString

        ' The same fifteen sections are read again for the Data key, in the same order as the
        ' Program block.
        Call Win32.GetPrivateProfileString("ｴｸｾﾙ", "Data", "", buff, buff.Capacity, filename)
        Excel_D = buff.ToString
        Call Win32.GetPrivateProfileString("共通管理", "Data", "", buff, buff.Capacity, filename)
        KTD_D = buff.ToString
        Call Win32.GetPrivateProfileString("外注管理", "Data", "", buff, buff.Capacity, filename)
        YGX_D = buff.ToString
        Call Win32.GetPrivateProfileString("製造管理", "Data", "", buff, buff.Capacity, filename)
        YKX_D = buff.ToString
        Call Win32.GetPrivateProfileString("資材管理", "Data", "", buff, buff.Capacity, filename)
        YSX_D = buff.ToString
        Call Win32.GetPrivateProfileString("品質保証", "Data", "", buff, buff.Capacity, filename)
        YHX_D = buff.ToString
        Call Win32.GetPrivateProfileString("原価管理", "Data", "", buff, buff.Capacity, filename)
        YPX_D = buff.ToString
        Call Win32.GetPrivateProfileString("国際部販売管理", "Data", "", buff, buff.Capacity, filename)
        YKO_D = buff.ToString
        Call Win32.GetPrivateProfileString("受注販売管理", "Data", "", buff, buff.Capacity, filename)
        YJX_D = buff.ToString
        Call Win32.GetPrivateProfileString("製品情報", "Data", "", buff, buff.Capacity, filename)
        YSJ_D = buff.ToString
        Call Win32.GetPrivateProfileString("在庫管理", "Data", "", buff, buff.Capacity, filename)
        YZX_D = buff.ToString
        Call Win32.GetPrivateProfileString("総務経理管理", "Data", "", buff, buff.Capacity, filename)
        YSK_D = buff.ToString
        Call Win32.GetPrivateProfileString("技術開発", "Data", "", buff, buff.Capacity, filename)
        YGK_D = buff.ToString
        Call Win32.GetPrivateProfileString("AutoServer2", "Data", "", buff, buff.Capacity, filename)
        AServer2_D = buff.ToString
        Call Win32.GetPrivateProfileString("登録No.管理", "Data", "", buff, buff.Capacity, filename)
        INP_No_D = buff.ToString
    End Sub
#End Region

#Region "PRIVATE CONSTRUCTOR"
    ''' <summary>
    ''' Private, so instances come only from GetObject or Clone inside this class.
    ''' </summary>
    Private Sub New()

    End Sub
#End Region

#Region "PUBLIC FUNCTION"
    ''' <summary>
    ''' Lists every path field, the Program values first and then the Data values, in declaration
    ''' order and one per line, with the INI file name as the 31st line. A field that is Nothing
    ''' gives an empty line.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim sb As New System.Text.StringBuilder()

        sb.AppendLine(Excel_P)
        sb.AppendLine(KTD_P)
        sb.AppendLine(YGX_P)
        sb.AppendLine(YSX_P)
        sb.AppendLine(YKX_P)
        sb.AppendLine(YHX_P)
        sb.AppendLine(YPX_P)
        sb.AppendLine(YKO_P)
        sb.AppendLine(YSJ_P)
        sb.AppendLine(YJX_P)
        sb.AppendLine(YZX_P)
        sb.AppendLine(YSK_P)
        sb.AppendLine(YGK_P)
        sb.AppendLine(AServer2_P)
        sb.AppendLine(INP_No_P)
        sb.AppendLine(Excel_D)
        sb.AppendLine(KTD_D)
        sb.AppendLine(YGX_D)
        sb.AppendLine(YSX_D)
        sb.AppendLine(YKX_D)
        sb.AppendLine(YHX_D)
        sb.AppendLine(YPX_D)
        sb.AppendLine(YKO_D)
        sb.AppendLine(YSJ_D)
        sb.AppendLine(YJX_D)
        sb.AppendLine(YZX_D)
        sb.AppendLine(YSK_D)
        sb.AppendLine(YGK_D)
        sb.AppendLine(AServer2_D)
        sb.AppendLine(INP_No_D)
        sb.AppendLine(m_currentIniFilename)


        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Copies each string through a new character array, so the clone shares no string references
    ''' with the original. A field that is Nothing becomes an empty string in the clone, because the
    ''' String constructor turns a null array into an empty string. The clone is not stored as the
    ''' shared instance.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim newObj As New ybmcim()

        newObj.Excel_P = New String(CType(Excel_P, Char()))
        newObj.KTD_P = New String(CType(KTD_P, Char()))
        newObj.YGX_P = New String(CType(YGX_P, Char()))
        newObj.YSX_P = New String(CType(YSX_P, Char()))
        newObj.YKX_P = New String(CType(YKX_P, Char()))
        newObj.YHX_P = New String(CType(YHX_P, Char()))
        newObj.YPX_P = New String(CType(YPX_P, Char()))
        newObj.YKO_P = New String(CType(YKO_P, Char()))
        newObj.YSJ_P = New String(CType(YSJ_P, Char()))
        newObj.YJX_P = New String(CType(YJX_P, Char()))
        newObj.YZX_P = New String(CType(YZX_P, Char()))
        newObj.YSK_P = New String(CType(YSK_P, Char()))
        newObj.YGK_P = New String(CType(YGK_P, Char()))
        newObj.AServer2_P = New String(CType(AServer2_P, Char()))
        newObj.INP_No_P = New String(CType(INP_No_P, Char()))

        newObj.Excel_D = New String(CType(Excel_D, Char()))
        newObj.KTD_D = New String(CType(KTD_D, Char()))
        newObj.YGX_D = New String(CType(YGX_D, Char()))
        newObj.YSX_D = New String(CType(YSX_D, Char()))
        newObj.YKX_D = New String(CType(YKX_D, Char()))
        newObj.YHX_D = New String(CType(YHX_D, Char()))
        newObj.YPX_D = New String(CType(YPX_D, Char()))
        newObj.YKO_D = New String(CType(YKO_D, Char()))
        newObj.YSJ_D = New String(CType(YSJ_D, Char()))
        newObj.YJX_D = New String(CType(YJX_D, Char()))
        newObj.YZX_D = New String(CType(YZX_D, Char()))
        newObj.YSK_D = New String(CType(YSK_D, Char()))
        newObj.YGK_D = New String(CType(YGK_D, Char()))
        newObj.AServer2_D = New String(CType(AServer2_D, Char()))
        newObj.INP_No_D = New String(CType(INP_No_D, Char()))

        newObj.m_currentIniFilename = New String(CType(m_currentIniFilename, Char()))

        Return newObj
    End Function

    ''' <summary>
    ''' An instance method that writes the shared field, so calling it on any object, a clone
    ''' included, redirects every later GetObject to the given object without calling Load on it.
    ''' </summary>
    Public Sub SetInstance(ByVal instance As ybmcim)
        m_instance = instance
    End Sub
#End Region

End Class
