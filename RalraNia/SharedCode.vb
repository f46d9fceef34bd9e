''' <summary>
''' Texts and marker values shared by the Form1 parts (Form1.EmailVerification imports RalraNia.SharedCode).
''' </summary>
Module SharedCode

    ' File dialog filters.
    Public Const CULTURE_TEXT_FILE_Txt_TXT_ALL_FILES_ As String = "Text File (*.txt)|*.txt|All Files (*.*)|*.*"
    Public Const CULTURE_TEXT_FILE_Txt_TXT_ALL_FILES_1 As String = "Text File (*.txt)|*.txt|All Files (*.*)|*.*"
    Public Const CULTURE_CSV_FILE_Csv_CSV_ALL_FILES_ As String = "CSV File (*.csv)|*.csv|All Files (*.*)|*.*"
    Public Const CULTURE_CSV_FILE_Csv_CSV_ALL_FILES_1 As String = "CSV File (*.csv)|*.csv|All Files (*.*)|*.*"
    Public Const CULTURE_EXCEL_FILE_Xls_XLS_ALL_FILES_ As String = "Excel File (*.xls)|*.xls|All Files (*.*)|*.*"
    Public Const CULTURE_EXCEL_FILE_Xls_XLS_ALL_FILES_1 As String = "Excel File (*.xls)|*.xls|All Files (*.*)|*.*"
    Public Const CULTURE_RICH_TEXT_FORMAT_rtf_RTF_ALL_FILES_ As String = "Rich Text Format (*.rtf)|*.rtf|All Files (*.*)|*.*"
    Public Const CULTURE_HYPER_TEXT_MARKUP_LANGUAGE_htm_HTM_ALL_FILES_ As String = "Hyper Text Markup Language (*.htm)|*.htm|All Files (*.*)|*.*"

    ' Extensions as openmrffile takes them: the last four characters of the file name.
    Public Const ctrtext As String = ".txt"
    Public Const ctrexcel As String = ".xls"
    Public Const ctrcsv As String = ".csv"

    ' The column that importfromexcelfile's query gives with HDR=No.
    Public Const CULTURE_COLUMNA As String = "F1"

    ' Mail server results. CULTURE_STRING_02 is what getmxrecord returns when it finds no mail
    ' server; the three after it make BackgroundWorker1_RunWorkerCompleted mark the row Invalid.
    Public Const CULTURE_STRING_01 As String = ""
    Public Const CULTURE_STRING_02 As String = "No Mail Server"
    Public Const CULTURE_INVALID_EMAIL As String = "No Mail Server No Timeout"
    Public Const CULTURE_INVALID_DOMAIN_NAME As String = "No Mail Server No Timeout"
    Public Const CULTURE_UNKNOWN_DOMAIN As String = "No Mail Server No Timeout"

    ' BackgroundWorker8: ctrmailserverfalse is the mailservernotfound setting that asks for the MX
    ' lookup; ctrfalse (lower case, compared with LCase) is getmxrecord1's failure text.
    Public Const ctrtrue As String = "True"
    Public Const ctrfalse As String = "no mail server"
    Public Const ctrempty As String = ""
    Public Const ctrmailserverfalse As String = "Invalid"

    ' The web service, as the verification server's stand-in answers it.
    Public Const CULTURE_VALIDEMAIL_SERVER_AUTO_APPEND_EMAIL_TO_URL As String = "emailaddress"
    Public Const CULTURE_VALIDEMAIL_SERVER_APPEND_EMAIL As String = "domainname"
    Public Const CULTURE_VERIFYER As String = vbCrLf
    Public Const CULTURE_ERRORSERVER As String = "No Mail Server"
    Public Const CULTURE_BLANK As String = ""

    ' Messages.
    Public Const CULTURE_CLICK_HERE_TO_BUY_FULL_VERSION As String = "This is available in the full version only. Click Yes to buy the full version."
    Public Const CULTURE_STOP As String = "Stop"
    Public Const CULTURE_VALIDATE_MAIL As String = "Validate Mail"
    Public Const CULTURE_STRANGE_ERROR_OCCUR As String = " - a strange error occurred, number "
    Public Const CULTURE_SAVE_VALID_EMAIL_AS_TXT_FILE As String = "Save Valid Email As Text File"
    Public Const CULTURE_SAVE_VALID_EMAIL_AS_CSV_FILE As String = "Save Valid Email As CSV File"
    Public Const CULTURE_SAVE_VALID_EMAIL1 As String = "Save Valid Email As Excel File"
    Public Const CULTURE_SAVE_VALID_EMAIL2 As String = "Save Valid Email As Rich Text File"
    Public Const CULTURE_SAVE_VALID_EMAIL3 As String = "Save Valid Email As Web Page"
    Public Const CULTURE_DO_YOU_WANT_TO_SOVERWRITE_THIS_FILE As String = "Do you want to overwrite this file?"
    Public Const CULTURE_DO_YOU_WANT_TO_SOVERWRITE_THIS_FILE1 As String = "Do you want to overwrite this file?"
    Public Const CULTURE_DO_YOU_WANT_TO_SOVERWRITE_THIS_FILE2 As String = "Do you want to overwrite this file?"
    Public Const CULTURE_DO_YOU_WANT_TO_SOVERWRITE_THIS_FILE3 As String = "Do you want to overwrite this file?"
    Public Const CULTURE_DO_YOU_WANT_TO_SOVERWRITE_THIS_FILE4 As String = "Do you want to overwrite this file?"
    Public Const CULTURE_SUCCESSFULLY_SAVE_INTO_FILE As String = "Successfully saved into file "
    Public Const CULTURE_SUCCESSFULLY_SAVE_INTO1 As String = "Successfully saved into file "
    Public Const CULTURE_SUCCESSFULLY_SAVE_INTO2 As String = "Successfully saved into file "
    Public Const CULTURE_SUCCESSFULLY_SAVE_INTO3 As String = "Successfully saved into file "
    Public Const CULTURE_SUCCESSFULLY_SAVE_INTO4 As String = "Successfully saved into file "

End Module
