' Runs two SQL statements for the login form: one selects employee and position rows and mails the
' result table, and the other resets emailed flags on login rows. When DB.GS equals 1, each method
' appends a Rnd() suffix to its statement, logs it as tracing, then encrypts it before running it.
' Any exception is shown through ShowErrorMsg.
Imports CCMService
Imports CCMService.Common
Imports DevExpress.Utils

Partial Public Class frmLogin
	Inherits DevExpress.XtraEditors.XtraForm

#Region "new"
	''' <summary>
	''' Holds the last Rnd() value as text and is overwritten by either method when DB.GS equals 1.
	''' </summary>
	Private RndKey As String
	Public Sub CreateErrorFile()
		Try
			Dim vSql As String = ""
			vSql = "SELECT E.EmpID " &
					", E.Code " &
					", E.Name " &
					", E.Department " &
					", EUP.Position_Name Position  " & vbCrLf
			' Position_Name is selected twice, under the aliases Position and Position_Desc.
			vSql += ", EUP.Position_Name Position_Desc  " & vbCrLf &
					"FROM " & TblXPP & " EUP " & vbCrLf
			vSql += "LEFT JOIN " & TblXFY & " EUFY  " & vbCrLf &
					"ON EUP.FY_ID=EUFY.ID  " & vbCrLf
			vSql += "LEFT JOIN " & TblXEI & " E " &
					"ON EUP.EMP_ID=E.ID  " & vbCrLf

			Dim vdtDtl As New DataTable

			If DB.GS = 1 Then
				RndKey = Rnd()
				vSql = vSql & " WHERE E.CODE = 1" & RndKey
				Logger.WriteLog(LogCategory.Tracing, "TESTING - " & vSql)
				vSql = CCMService.Common.CommonCryptoEngine.EncryptSql(vSql, "ENCRYPTION_KEY_PLACEHOLDER")
			End If

			vdtDtl = DB.GetDt(vSql, DB.gs)
			Dim Body As String = ""
			Dim Subject As String = NameSys & " System - Testing Login Error "
			' The subject ends with the current time, formatted down to the minute.
			Subject = Subject & Now().ToString("yyyy-MM-dd HH:mm") & " entry."
			B.SendMailbyDT(vdtDtl, Me, True, Subject, Nothing, False, True, True)

		Catch ex As Exception
			ShowErrorMsg(ex)
		End Try
	End Sub

	Public Sub UpdateIsEmailed()
		Try
			Dim vSql As String = ""
			Dim vData As String = ""
			' Sets every row with ISEMAILED '1' back to '0', clears ERROR_DESC and stamps
			' ERROR_DATE with the database's sysdate.
			vSql = "UPDATE " & TblLogin & "   
						SET ISEMAILED ='0'
						,ERROR_DESC = NULL
						,ERROR_DATE = sysdate
						Where ISEMAILED ='1'" & vbCrLf

			If DB.GS = 1 Then
				RndKey = Rnd()
				vSql = vSql & " AND 1 = 0" & RndKey
				Logger.WriteLog(LogCategory.Tracing, "TESTING - " & vSql)
				vSql = CCMService.Common.CommonCryptoEngine.EncryptSql(vSql, "ENCRYPTION_KEY_PLACEHOLDER")
			End If


			Dim vResult As String = UpdateData(vSql, DB.gs)
		Catch ex As Exception
			ShowErrorMsg(ex)
		End Try
	End Sub
#End Region


End Class
