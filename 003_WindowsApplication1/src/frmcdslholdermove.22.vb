' Looks up an identifier in the database and returns its masked text, and stores both the plain
' and masked results in a pair of form-level fields chosen by a key. When the global masking
' switch is off, the input comes straight back with no database work. Otherwise the function
' builds a SQL statement that embeds the input four times. Depending on a shared mode value, it
' may tag, log and encrypt that statement before running it through DatabaseCalls.QueryDataTable
' with the shared login credentials. The first result row supplies two columns, and the field key
' decides which pair of fields receives them, so other code on the form can later read either form
' of the value for that slot. Option Compare Text makes every string comparison in this file
' case-insensitive, including every fieldKey test.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports System.Math
Imports System.Windows.Forms.AxHost
Imports CCMService.Common
Imports A

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Returns the masked form of numberValue as read from the database and records the plain and
    ''' masked results in the field pair that belongs to fieldKey. The result is Nothing when
    ''' masking is on but the query returns no rows, or when fieldKey matches no branch, because the
    ''' function then reaches End Function without a Return. With masking off, numberValue itself is
    ''' returned and no field is touched.
    ''' </summary>
    Private Function GetMaskedAadharNumber(ByVal numberValue As String, ByVal fieldKey As String) As String

        ' Starts empty and is built up by concatenation below; it may be replaced by its encrypted
        ' form before it is run.
        Dim mcstrsql As String = ""
        ' Passed to QueryDataTable as its fifth argument. This function never reads it afterwards.
        Dim mcerrfrom As String = ""
        ' The empty table created here is replaced by the table that QueryDataTable returns.
        Dim mctable As New DataTable

        ' Checked before any SQL is built, so disabling masking costs no query. The stored plain
        ' and masked fields keep whatever values they had from earlier calls.
        If c7f04194d4a9fa2e68032f4981205acf0.mbMaskingEnabled = False Then
            Return numberValue
        End If
        ' Five stored text fragments alternate with four copies of the input. Each copy has its
        ' single quotes doubled, so an input such as AB'C is written as AB''C and its apostrophe
        ' stays inside a quoted SQL literal. All four copies get the same treatment, so the same
        ' value is compared wherever it appears.
        mcstrsql = mcstrsql & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2732973) & Replace(numberValue, "'", "''") & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2732992) & Replace(numberValue, "'", "''") & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733071) & Replace(numberValue, "'", "''") & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733122) & Replace(numberValue, "'", "''") & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733185)
        ' The shared mode value is compared with a stored string, case-insensitively under Option
        ' Compare Text. Only when it matches is the statement tagged, logged and encrypted. On any
        ' other value the plain statement goes to the database unchanged.
        If c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
            ' Rnd returns a Single from 0 up to but not including 1, and CStr turns it into text.
            ' The result is kept on the shared object rather than in a local, so it outlives this
            ' call and any other code reading that member sees the latest value.
            c7f04194d4a9fa2e68032f4981205acf0.c9e1d9eb1ef70a0b2b9ab74a7f540f22d = CStr(Rnd())
            ' The random text is appended after one more stored fragment. This happens before
            ' encryption, so the marker ends up inside the encrypted statement.
            mcstrsql = mcstrsql & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) & c7f04194d4a9fa2e68032f4981205acf0.c9e1d9eb1ef70a0b2b9ab74a7f540f22d
            ' Logs the full plain statement, including the input value and the random marker, at
            ' debug level before encryption.
            Logger.WriteLog(LogCategory.Debug, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & mcstrsql)
            ' Encrypts the entire statement with CommonCryptoEngine.EncryptSql, using a stored
            ' string as its second argument. From here on mcstrsql holds the encrypted text, not
            ' SQL.
            mcstrsql = CommonCryptoEngine.EncryptSql(mcstrsql, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
            ' A second debug entry records the encrypted text, so the log holds both forms of the
            ' same statement, one after the other.
            Logger.WriteLog(LogCategory.Debug, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38089) & mcstrsql)
        End If

        ' Uses the shared login name, password and the first entry of mcDataStrings. The same mode
        ' value tested above is passed as the last argument, so the query call and the encryption
        ' step both see one setting.
        mctable = DatabaseCalls.QueryDataTable(mcstrsql, c7f04194d4a9fa2e68032f4981205acf0.mcLoginUserName, c7f04194d4a9fa2e68032f4981205acf0.mcLoginPassword, c7f04194d4a9fa2e68032f4981205acf0.mcDataStrings(0), mcerrfrom, c7f04194d4a9fa2e68032f4981205acf0.ce4dc038864d223403afc3866e268177f)
        ' Only the first row is ever read; any further rows are ignored. With zero rows, no field
        ' is updated and Nothing is returned.
        If mctable.Rows.Count > 0 Then

            ' The keys are tested in order and the first match wins, so the order of the branches
            ' decides which field pair a key reaches. The comparison ignores case, so keys that
            ' differ only in letter case select the same branch.
            If fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2024837) Then
                ' The column named by stored string 2334042 goes into the plain field, and the
                ' column named by 2733274 goes into the matching mask field. A database null
                ' becomes an empty string through ToString rather than Nothing.
                mcfhkraaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                ' The masked value is written to its field before being returned, so the form
                ' keeps a copy as well as giving one to the caller.
                Me.mcfhkramaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcfhkramaskaadharnumber

            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2046348) Then
                ' Same two columns as the first branch, but stored in a different field pair.
                ' Every branch reads identical column names and differs only in its destination
                ' fields.
                mcshkraaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcshkramaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcshkramaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2065114) Then
                ' A repeat call with this key overwrites both fields, so the most recent lookup
                ' always replaces the earlier pair.
                mcthkraaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcthkramaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcthkramaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2310759) Then
                ' Same pattern for this key: the plain column goes to the unmasked field and the
                ' masked column is both stored and returned.
                mccdslfhaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mccdslfhmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mccdslfhmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2314601) Then
                mccdslshaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mccdslshmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mccdslshmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2314675) Then
                mccdslthaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mccdslthmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mccdslthmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2314203) Then
                mccdslguraadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mccdslgurmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mccdslgurmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2313319) Then
                ' This key and the one after it fill two separate pairs, so a value looked up for
                ' one slot never overwrites the other.
                mccdsl1nmaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mccdsl1nmmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mccdsl1nmmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2314519) Then
                mccdsl1nmguraadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mccdsl1nmgurmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mccdsl1nmgurmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2328135) Then
                ' Filled exactly like the earlier pairs. Adding a new slot here means adding a key
                ' test plus both field assignments and the Return.
                mccdsl2nmaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mccdsl2nmmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mccdsl2nmmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2328204) Then
                mccdsl2nmguraadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mccdsl2nmgurmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mccdsl2nmgurmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2332389) Then
                mccdsl3nmaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mccdsl3nmmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mccdsl3nmmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2332458) Then
                mccdsl3nmguraadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mccdsl3nmgurmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mccdsl3nmgurmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2396784) Then
                ' The three keys starting here each write their own pair of fields, using the same
                ' two result columns as every other branch.
                mcnsdl1nmaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcnsdl1nmmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcnsdl1nmmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2396935) Then
                mcnsdl2nmaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcnsdl2nmmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcnsdl2nmmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2397086) Then
                mcnsdl3nmaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcnsdl3nmmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcnsdl3nmmaskaadharnumber

            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2025335) Then
                ' For this key and the five after it, the plain value and its mask are stored in
                ' their own field pairs. They are filled the same way as the branches above.
                mcfhcorrIdaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcfhcorrIdmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcfhcorrIdmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2025584) Then
                mcfhPerIdaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcfhPerIdmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcfhPerIdmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2046687) Then
                mcshcorrIdaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcshcorrIdmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcshcorrIdmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2046942) Then
                mcshPerIdaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcshPerIdmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcshPerIdmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2065272) Then
                mcthcorrIdaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcthcorrIdmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcthcorrIdmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2065570) Then
                ' The last key in this group; its mask field is what the caller receives.
                mcthPerIdaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcthPerIdmaskaadharnumber = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcthPerIdmaskaadharnumber
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733313) Then
                ' The field names differ in style from the rest, but the fill rule is the same:
                ' the first column goes to the plain field, and the second is stored and returned.
                mcDINUID1 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskDINUID1 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskDINUID1

            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2125476) Then
                ' Four keys in a row map to four separate proof slots. Each slot receives both the
                ' plain column and the masked column from the same first row.
                mcfatca1idproof1 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca1idproof1 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca1idproof1
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2125678) Then
                mcfatca1idproof2 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca1idproof2 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca1idproof2
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2125880) Then
                mcfatca1idproof3 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca1idproof3 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca1idproof3
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2126082) Then
                ' The fourth slot in this group; like the others, a null column becomes an empty
                ' string in both fields.
                mcfatca1idproof4 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca1idproof4 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca1idproof4


            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2128231) Then
                ' This second group of proof slots uses keys of its own, so results never land in
                ' the first group's fields.
                mcfatca2idproof1 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca2idproof1 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca2idproof1
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2128352) Then
                mcfatca2idproof2 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca2idproof2 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca2idproof2

            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2128473) Then
                mcfatca2idproof3 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca2idproof3 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca2idproof3
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2128594) Then
                ' The final slot of the second group follows the same two-field pattern and
                ' returns its mask field.
                mcfatca2idproof4 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca2idproof4 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca2idproof4

            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2129662) Then
                ' The first slot of the third group stores both values and returns the mask, like
                ' every earlier branch.
                mcfatca3idproof1 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca3idproof1 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca3idproof1
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2129662) Then
                mcfatca3idproof2 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca3idproof2 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca3idproof2
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2129662) Then
                mcfatca3idproof3 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca3idproof3 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca3idproof3
            ElseIf fieldKey = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2129662) Then
                mcfatca3idproof4 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2334042)).ToString
                Me.mcmaskfatca3idproof4 = mctable.Rows(0)(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2733274)).ToString
                Return mcmaskfatca3idproof4

            Else

            End If

        Else

        End If


    End Function

End Class
