' Builds the SQL text for a client lookup, picking one of three query shapes from a numeric
' selector and keying it on a common client number, a client code, or both. Each fixed fragment is
' read from StringResources by numeric id and concatenated in order, with the caller's values
' spliced in between. The connection object supplies the logging, the branch filter and the
' exception handler, so it must be usable before the call. When the caller passes the matching
' marker, the finished text gets a random suffix and is encrypted before it is returned.
' ToSqlNumber turns the numeric input into plain invariant-culture digits before it enters the
' text.
Imports System.Globalization
Imports System.Reflection
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientMaster

  ''' <summary>
  ''' Returns the assembled text, or its encrypted form, as a string; nothing is run against a
  ''' database here. On an exception no Return is reached, so after catchoperation handles it the
  ''' caller gets Nothing.
  ''' </summary>
  Public Function getgeneralinfo(ByVal loclsconnect As clsconnection,
                          ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tncommonclientnumber As String,
                         Optional ByVal gcksinsql As String = Nothing) As String

    Dim lStrsql As String = String.Empty
    Try

      ' Writes the method name and the selector to the connection's log before any text is built,
      ' so a failure later on can be traced to the query shape that was chosen.
      loclsconnect.WriteLog(StringResources.ReadString(235011) & MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)

      ' Only 1, 2 and 3 are handled. Any other selector leaves lStrsql empty, though the marker
      ' branch below can still append to it and encrypt it.
      Select Case tnAngleselection
        ' Shape 1 filters on both the common client number and the client code.
        Case 1
          ' The fragments join into one string with no separators added between them, so their
          ' order and ids must stay exactly as listed; dropping or reordering one changes the text
          ' that is produced.
          lStrsql = lStrsql & StringResources.ReadString(248872)
          lStrsql = lStrsql & StringResources.ReadString(248947)
          lStrsql = lStrsql & StringResources.ReadString(249040)
          lStrsql = lStrsql & StringResources.ReadString(249131)
          lStrsql = lStrsql & StringResources.ReadString(249224)
          lStrsql = lStrsql & StringResources.ReadString(249313)
          lStrsql = lStrsql & StringResources.ReadString(249394)
          lStrsql = lStrsql & StringResources.ReadString(249479)
          lStrsql = lStrsql & StringResources.ReadString(249564)
          lStrsql = lStrsql & StringResources.ReadString(249643)
          lStrsql = lStrsql & StringResources.ReadString(249722)
          lStrsql = lStrsql & StringResources.ReadString(249807)
          lStrsql = lStrsql & StringResources.ReadString(249969)
          lStrsql = lStrsql & StringResources.ReadString(250058)
          lStrsql = lStrsql & StringResources.ReadString(250147)
          lStrsql = lStrsql & StringResources.ReadString(250236)
          lStrsql = lStrsql & StringResources.ReadString(250323)
          lStrsql = lStrsql & StringResources.ReadString(250406)
          lStrsql = lStrsql & StringResources.ReadString(250487)
          lStrsql = lStrsql & StringResources.ReadString(250566)
          lStrsql = lStrsql & StringResources.ReadString(250655)
          lStrsql = lStrsql & StringResources.ReadString(250744)
          lStrsql = lStrsql & StringResources.ReadString(250833)
          lStrsql = lStrsql & StringResources.ReadString(250920)
          lStrsql = lStrsql & StringResources.ReadString(251003)
          lStrsql = lStrsql & StringResources.ReadString(251106)
          lStrsql = lStrsql & StringResources.ReadString(251187)
          lStrsql = lStrsql & StringResources.ReadString(251266)
          lStrsql = lStrsql & StringResources.ReadString(251339)
          lStrsql = lStrsql & StringResources.ReadString(251418)
          lStrsql = lStrsql & StringResources.ReadString(251501)
          lStrsql = lStrsql & StringResources.ReadString(251576)
          lStrsql = lStrsql & StringResources.ReadString(251744)
          lStrsql = lStrsql & StringResources.ReadString(251819)
          lStrsql = lStrsql & StringResources.ReadString(251898)
          lStrsql = lStrsql & StringResources.ReadString(251987)
          lStrsql = lStrsql & StringResources.ReadString(252074)
          lStrsql = lStrsql & StringResources.ReadString(252163)
          lStrsql = lStrsql & StringResources.ReadString(252248)
          lStrsql = lStrsql & StringResources.ReadString(252319)
          lStrsql = lStrsql & StringResources.ReadString(252404)
          lStrsql = lStrsql & StringResources.ReadString(252499)
          lStrsql = lStrsql & StringResources.ReadString(252582)
          lStrsql = lStrsql & StringResources.ReadString(252671)
          lStrsql = lStrsql & StringResources.ReadString(252809)
          lStrsql = lStrsql & StringResources.ReadString(252858)
          lStrsql = lStrsql & StringResources.ReadString(252923)
          lStrsql = lStrsql & StringResources.ReadString(253016)
          lStrsql = lStrsql & StringResources.ReadString(253111)
          ' Id 252923 was already used two lines above, so the same fragment text appears at two
          ' places in the query.
          lStrsql = lStrsql & StringResources.ReadString(252923)
          lStrsql = lStrsql & StringResources.ReadString(253182)
          lStrsql = lStrsql & StringResources.ReadString(253289)
          ' The client number goes into the text through ToSqlNumber, so only a parsed decimal in
          ' invariant form is concatenated; text that does not parse throws and ends in the Catch.
          lStrsql = lStrsql & StringResources.ReadString(253380) & ToSqlNumber(tncommonclientnumber)
          ' Doubles every apostrophe, the SQL escape inside a single-quoted literal, so O'Hara
          ' becomes O''Hara and the apostrophe does not end the literal early.
          lStrsql = lStrsql & StringResources.ReadString(253477) & Replace(tcClientcode, "'", "''") & StringResources.ReadString(253554)
          ' For login type 1 the connection's branch filter is appended after all other fragments.
          ' Shape 2 passes the same two resource ids to it, so both shapes restrict results the
          ' same way.
          If loclsconnect.gnlogintype = 1 Then
            lStrsql = lStrsql & loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
          End If
        ' Shape 2 is keyed only on the common client number; tcClientcode is ignored here.
        Case 2
          lStrsql = ""
          lStrsql = lStrsql & StringResources.ReadString(253561)
          lStrsql = lStrsql & StringResources.ReadString(253638)
          lStrsql = lStrsql & StringResources.ReadString(253717)
          lStrsql = lStrsql & StringResources.ReadString(253808)
          lStrsql = lStrsql & StringResources.ReadString(253899)
          lStrsql = lStrsql & StringResources.ReadString(253990)
          lStrsql = lStrsql & StringResources.ReadString(254075)
          lStrsql = lStrsql & StringResources.ReadString(254158)
          lStrsql = lStrsql & StringResources.ReadString(254247)
          lStrsql = lStrsql & StringResources.ReadString(254328)
          lStrsql = lStrsql & StringResources.ReadString(254419)
          lStrsql = lStrsql & StringResources.ReadString(254510)
          lStrsql = lStrsql & StringResources.ReadString(254601)
          lStrsql = lStrsql & StringResources.ReadString(254686)
          lStrsql = lStrsql & StringResources.ReadString(254769)
          lStrsql = lStrsql & StringResources.ReadString(254858)
          lStrsql = lStrsql & StringResources.ReadString(254939)
          lStrsql = lStrsql & StringResources.ReadString(255026)
          lStrsql = lStrsql & StringResources.ReadString(255107)
          lStrsql = lStrsql & StringResources.ReadString(255190)
          lStrsql = lStrsql & StringResources.ReadString(255277)
          lStrsql = lStrsql & StringResources.ReadString(255364)
          lStrsql = lStrsql & StringResources.ReadString(255445)
          lStrsql = lStrsql & StringResources.ReadString(255538)
          lStrsql = lStrsql & StringResources.ReadString(255633)
          lStrsql = lStrsql & StringResources.ReadString(255722)
          lStrsql = lStrsql & StringResources.ReadString(255817)
          lStrsql = lStrsql & StringResources.ReadString(255910)
          lStrsql = lStrsql & StringResources.ReadString(255999)
          lStrsql = lStrsql & StringResources.ReadString(256090)
          lStrsql = lStrsql & StringResources.ReadString(256177)
          lStrsql = lStrsql & StringResources.ReadString(256258)
          lStrsql = lStrsql & StringResources.ReadString(256345)
          lStrsql = lStrsql & StringResources.ReadString(256446)
          lStrsql = lStrsql & StringResources.ReadString(256539)
          lStrsql = lStrsql & StringResources.ReadString(256638)
          lStrsql = lStrsql & StringResources.ReadString(256735)
          lStrsql = lStrsql & StringResources.ReadString(256812)
          lStrsql = lStrsql & StringResources.ReadString(256891)
          lStrsql = lStrsql & StringResources.ReadString(256974)
          lStrsql = lStrsql & StringResources.ReadString(257067)
          lStrsql = lStrsql & StringResources.ReadString(257291)
          lStrsql = lStrsql & StringResources.ReadString(257515)
          lStrsql = lStrsql & StringResources.ReadString(257566)
          lStrsql = lStrsql & StringResources.ReadString(257633)
          lStrsql = lStrsql & StringResources.ReadString(257734)
          lStrsql = lStrsql & StringResources.ReadString(257825)
          ' Id 257633 recurs several times in this shape, each time inserting the same fragment
          ' between different neighbours.
          lStrsql = lStrsql & StringResources.ReadString(257633)
          lStrsql = lStrsql & StringResources.ReadString(257906)
          lStrsql = lStrsql & StringResources.ReadString(258005)
          lStrsql = lStrsql & StringResources.ReadString(257633)
          lStrsql = lStrsql & StringResources.ReadString(258088)
          lStrsql = lStrsql & StringResources.ReadString(258189)
          lStrsql = lStrsql & StringResources.ReadString(257633)
          lStrsql = lStrsql & StringResources.ReadString(258274)
          lStrsql = lStrsql & StringResources.ReadString(258377)
          lStrsql = lStrsql & StringResources.ReadString(258529)
          lStrsql = lStrsql & StringResources.ReadString(257633)
          lStrsql = lStrsql & StringResources.ReadString(258614)
          lStrsql = lStrsql & StringResources.ReadString(258717)
          lStrsql = lStrsql & StringResources.ReadString(258808)
          lStrsql = lStrsql & StringResources.ReadString(258952)
          lStrsql = lStrsql & StringResources.ReadString(257633)
          lStrsql = lStrsql & StringResources.ReadString(259043)
          lStrsql = lStrsql & StringResources.ReadString(259152)
          ' The client number is the last value in this shape, so the optional branch filter
          ' follows it directly.
          lStrsql = lStrsql & StringResources.ReadString(259239) & ToSqlNumber(tncommonclientnumber)
          If loclsconnect.gnlogintype = 1 Then
            lStrsql = lStrsql & loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
          End If

        ' Shape 3 uses only the client code and never appends a branch filter, whatever the login
        ' type.
        Case 3
          lStrsql = ""


          lStrsql = lStrsql & StringResources.ReadString(259330)
          lStrsql = lStrsql & StringResources.ReadString(259423)
          lStrsql = lStrsql & StringResources.ReadString(259500)
          lStrsql = lStrsql & StringResources.ReadString(259561) & Replace(tcClientcode, "'", "''") & StringResources.ReadString(751)


      End Select

      ' The optional gcksinsql argument is compared with a resource marker; only on a match is the
      ' text salted and encrypted, otherwise the plain text is returned.
      If (gcksinsql = StringResources.ReadString(2143)) Then

        ' Rnd yields a Single from 0 up to but not including 1. randomnum is not declared in this
        ' method, so its value stays outside the call.
        randomnum = Rnd()
        ' The random value is appended after the fixed fragment, so two calls with the same inputs
        ' produce different text and different ciphertext.
        lStrsql = lStrsql & StringResources.ReadString(2146) & randomnum
        ' Logs the plain text while it is still readable; once the next step reassigns lStrsql,
        ' only the ciphertext is left.
        Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lStrsql)

        ' Replaces the text with its encrypted form, using a resource-held string as the second
        ' argument, so the caller receives ciphertext and not readable SQL.
        lStrsql = CommonCryptoEngine.EncryptSql(lStrsql, StringResources.ReadString(2184))

        Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lStrsql)

      End If
      Return lStrsql
    Catch ex As Exception
      loclsconnect.catchoperation(ex)
    End Try
  End Function

  ''' <summary>
  ''' Normalises a numeric string so that only digits, an optional minus sign and a decimal point
  ''' reach the SQL text.
  ''' </summary>
  Private Shared Function ToSqlNumber(ByVal value As String) As String
    ' Allows surrounding spaces, a leading sign and a decimal point. It rejects thousands
    ' separators, exponents and currency symbols, so "1,000" throws a FormatException and a null
    ' value throws an ArgumentNullException.
    Dim styles As NumberStyles = NumberStyles.AllowLeadingWhite Or NumberStyles.AllowTrailingWhite Or
                                 NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint
    ' Parsing and printing both use the invariant culture, so the output does not depend on the
    ' server's locale. Decimal keeps the scale it was given, so " -12.50 " becomes "-12.50".
    Return Decimal.Parse(value, styles, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
  End Function



End Class
