' Copies the first row of a settings table into the shared object v: mail, SMS, invoice, API,
' backup, drive and server connection values. LoadParameters reads every value from row 0 of the
' table it is given. Whether it fills the fields or only clears three mail fields depends on the
' row count of the form-level dtParameter table. The user's permission and role text decide which
' server credentials become the primary ones. A failed conversion ends the copy partway, and
' v.LogError receives the exception. Option Compare Text makes the role and flag string
' comparisons below case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns


Imports TORVEDOR
Imports DevExpress.XtraSpreadsheet
Imports System.Drawing.Printing
Imports System.Security.Principal


Partial Public Class frmParameter
    Inherits XtraForm

    ''' <summary>
    ''' Called with dt set to Nothing, it does nothing. It never checks that dt itself has rows: it
    ''' tests dtParameter's count and then reads dt.Rows(0) directly.
    ''' </summary>
    Private Sub LoadParameters(ByVal dt As DataTable)
        ' Each assignment runs in order. If one throws, for example a conversion of empty or
        ' non-numeric text, the fields after it keep whatever values v held before, and only the
        ' log call runs.
        Try
            If Not dt Is Nothing Then
                ' The row count becomes text and is compared with the number 0. VB converts the
                ' string back to a number, so "0" takes the clearing branch and any other count
                ' fills the fields.
                If Not dtParameter.Rows.Count.ToString = 0 Then
                    v.MailServer = dt.Rows(0).Item("PhuongPhapGui").ToString
                    v.MailSenderName = dt.Rows(0).Item("TenDangNhap").ToString
                    v.MailSenderPassword = dt.Rows(0).Item("MatKhauKySo").ToString
                    v.SenderMailAdress = dt.Rows(0).Item("EmailNguoiGui").ToString
                    v.CCMailAdress = dt.Rows(0).Item("EmailNguoiNhan").ToString
                    v.MaMauGuiQuaHeThong = dt.Rows(0).Item("MaMauHosoNV").ToString
                    v.MaMauTaiDuLieu = dt.Rows(0).Item("MaMauTaiDuLieu").ToString
                    v.MaMauBaoGiaoThuc = dt.Rows(0).Item("MaMauBaoGiaoThuc").ToString
                    v.MaMauNghiemThu = dt.Rows(0).Item("MaMauNghiemThu").ToString
                    v.MaMauChamSoc = dt.Rows(0).Item("MaMauChamSoc").ToString
                    v.MaMauHuyHD = dt.Rows(0).Item("MaMauHuyHD").ToString
                    v.MaMauBaoGiaoThietBi = dt.Rows(0).Item("MaMauBaoGiaoThietBi").ToString
                    v.MaMauChiTietThietBi = dt.Rows(0).Item("MaMauChiTietThietBi").ToString
                    v.KyHieuHopDongNgan = dt.Rows(0).Item("MaViet").ToString
                    v.HostPort = dt.Rows(0).Item("Port").ToString
                    v.KeyColumns = dt.Rows(0).Item("KeyColumns").ToString
                    ' CInt parses the column's text. A null column gives "", which CInt cannot
                    ' convert, so the exception ends the load at this line.
                    v.IsSAR = CInt(dt.Rows(0).Item("IsSAR").ToString)
                    v.MaMauHoanThanhXLHD = dt.Rows(0).Item("MaMauHoanThanhXLHD").ToString
                    v.MaMauBGChiTietThietBiPhatTrien = dt.Rows(0).Item("MaMauBGChiTietThietBiPhatTrien").ToString
                    ' Only an administrator whose role text at index 16 is Admin or TMDTCHT gets
                    ' both server credential sets. Other administrators get the second set copied
                    ' into the primary fields, and non-administrators get the first set.
                    If v.UserPermission = v.Permission.Admin Then
                        If v.arrQuyen(16) = "Admin" Or v.arrQuyen(16) = "TMDTCHT" Then
                            ' Address, user and path are trimmed, but the password is taken as
                            ' stored so that leading or trailing spaces in it survive.
                            v.ServerAddress = dt.Rows(0).Item("DiaChiServer").ToString.Trim
                            v.ServerUser = dt.Rows(0).Item("TaiKhoanServer").ToString.Trim
                            v.ServerPath = dt.Rows(0).Item("ThuMucServer").ToString.Trim
                            v.ServerPassword = dt.Rows(0).Item("MatKhauServer").ToString
                            v.ServerAddress2 = dt.Rows(0).Item("DiaChiServer2").ToString.Trim
                            v.ServerUser2 = dt.Rows(0).Item("TaiKhoanServer2").ToString.Trim
                            v.ServerPath2 = dt.Rows(0).Item("ThuMucServer2").ToString.Trim
                            v.ServerPassword2 = dt.Rows(0).Item("MatKhauServer2").ToString
                        Else
                            ' For this group, the second set's values overwrite ServerAddress and
                            ' its siblings. ServerAddress2 and the other second-set fields are not
                            ' assigned here.
                            v.ServerAddress = dt.Rows(0).Item("DiaChiServer2").ToString.Trim
                            v.ServerUser = dt.Rows(0).Item("TaiKhoanServer2").ToString.Trim
                            v.ServerPath = dt.Rows(0).Item("ThuMucServer2").ToString.Trim
                            v.ServerPassword = dt.Rows(0).Item("MatKhauServer2").ToString
                        End If
                    Else
                        v.ServerAddress = dt.Rows(0).Item("DiaChiServer").ToString.Trim
                        v.ServerUser = dt.Rows(0).Item("TaiKhoanServer").ToString.Trim
                        v.ServerPath = dt.Rows(0).Item("ThuMucServer").ToString.Trim
                        v.ServerPassword = dt.Rows(0).Item("MatKhauServer").ToString
                        ' The SMS brand name and MailSSL values, and the two flags derived from
                        ' them, are assigned only in this non-administrator branch. For
                        ' administrators they keep their previous values.
                        v.SmsBrandName = IIf(dt.Rows(0).Item("SmsBrandName").ToString = "", "", dt.Rows(0).Item("SmsBrandName").ToString)
                        v.MailSsl = IIf(dt.Rows(0).Item("MailSSL").ToString = "", "", dt.Rows(0).Item("MailSSL").ToString)
                        ' An empty brand name turns SMS sending off. Any non-empty text, even a
                        ' single space, turns it on.
                        If v.SmsBrandName = "" Then v.IsSendSms = False Else v.IsSendSms = True
                        ' Only the exact text "1" enables SSL. Values like "true" or "01" leave it
                        ' off.
                        If v.MailSsl = "1" Then v.IsMailSsl = True Else v.IsMailSsl = False
                    End If
                    v.NoiDungMail = dt.Rows(0).Item("NoiDungMail").ToString
                    v.TieuDeMail = dt.Rows(0).Item("TieuDeMail").ToString
                    ' A null value becomes "0", so the reminder days become 0. A value such as " 7
                    ' " is trimmed and converted to 7.
                    v.SoNgayNhacViec = CInt(IIf(IsDBNull(dt.Rows(0).Item("SoNgayNhacViec")), "0", Trim(dt.Rows(0).Item("SoNgayNhacViec").ToString)))
                    ' Comparing the trimmed text with 1 converts it to a number. "1" gives 1, any
                    ' other number gives 0, and non-numeric text throws.
                    v.TuDongCapNhat = CInt(IIf(Trim(dt.Rows(0).Item("TuDongCapNhat")) = 1, 1, 0))
                    v.TenDonVi = Trim(dt.Rows(0).Item("TenDonVi"))
                    v.DiaChiDonVi = dt.Rows(0).Item("DiaChiDonVi").ToString.Trim
                    v.DienThoaiDonVi = dt.Rows(0).Item("DienThoaiDonVi").ToString.Trim
                    v.MaSoThue = dt.Rows(0).Item("MaSoThue").ToString.Trim
                    v.LocalPath = IIf(IsDBNull(dt.Rows(0).Item("DuongDanLuuHD").ToString.Trim), "", dt.Rows(0).Item("DuongDanLuuHD").ToString.Trim)
                    v.DuongDanMauIn = Trim(dt.Rows(0).Item("DuongDanMauIn"))
                    v.DuongDanXuatFile = Trim(dt.Rows(0).Item("DuongDanXuatFile"))
                    v.DuongDanSaoLuu = Trim(dt.Rows(0).Item("DuongDanSaoLuu"))
                    v.GioSaoLuu = Trim(dt.Rows(0).Item("GioSaoLuu"))
                    ' IsDBNull is tested on the raw column here, so a null retry count yields "0"
                    ' rather than the empty text that ToString would give.
                    v.SoLanGuiLai = IIf(IsDBNull(dt.Rows(0).Item("SoLanGuiLai")), "0", dt.Rows(0).Item("SoLanGuiLai").ToString)
                    v.ThoiGianCho = IIf(IsDBNull(dt.Rows(0).Item("ThoiGianCho")), "0", dt.Rows(0).Item("ThoiGianCho").ToString)
                    v.SoNgayHetHan = IIf(IsDBNull(dt.Rows(0).Item("SoNgayHetHan").ToString), "0", dt.Rows(0).Item("SoNgayHetHan").ToString)
                    v.SoNgayCanhBao = IIf(IsDBNull(dt.Rows(0).Item("SoNgayCanhBao").ToString), "0", dt.Rows(0).Item("SoNgayCanhBao").ToString)
                    v.SoDongToiDa = IIf(IsDBNull(dt.Rows(0).Item("SoDongToiDa")), "0", dt.Rows(0).Item("SoDongToiDa").ToString)
                    ' Empty text yields the number 0, and otherwise the column text is passed on.
                    ' IIf evaluates both branches before choosing, so the column is read twice
                    ' either way.
                    v.ThoiGianTuDongLuu = IIf(dt.Rows(0).Item("ThoiGianTuDongLuu").ToString = "", 0, dt.Rows(0).Item("ThoiGianTuDongLuu").ToString)
                    v.HostPosting = IIf(dt.Rows(0).Item("HostPosting").ToString = "", "", dt.Rows(0).Item("HostPosting").ToString)
                    v.HostTaiDuLieu = IIf(dt.Rows(0).Item("HostTaiDuLieu").ToString = "", "", dt.Rows(0).Item("HostTaiDuLieu").ToString)
                    ' The text is trimmed before the empty test, so a value of only spaces also
                    ' becomes "0".
                    v.SoNgayBaoGiao = IIf(dt.Rows(0).Item("SoNgayBaoGiao").ToString.Trim = "", "0", dt.Rows(0).Item("SoNgayBaoGiao").ToString.Trim)
                    v.HostBaoGiaoThietBi = IIf(dt.Rows(0).Item("HostBaoGiaoThietBi").ToString = "", "", dt.Rows(0).Item("HostBaoGiaoThietBi").ToString)
                    v.HostNghiemThu = IIf(dt.Rows(0).Item("HostNghiemThu").ToString = "", "", dt.Rows(0).Item("HostNghiemThu").ToString)
                    v.HostChamSoc = IIf(dt.Rows(0).Item("HostChamSoc").ToString = "", "", dt.Rows(0).Item("HostChamSoc").ToString)
                    v.HostHuyHD = IIf(dt.Rows(0).Item("HostHuyHD").ToString = "", "", dt.Rows(0).Item("HostHuyHD").ToString)
                    v.HostBGChiTietThietBiPhatTrien = IIf(dt.Rows(0).Item("HostBGChiTietThietBiPhaTrien").ToString = "", "", dt.Rows(0).Item("HostBGChiTietThietBiPhaTrien").ToString)
                    ' Unlike the neighbouring hosts, this one is copied without the IIf wrapper. A
                    ' null column still gives empty text, because ToString on DBNull returns an
                    ' empty string.
                    v.HostHoanThanhXLHD = dt.Rows(0).Item("HostHoanThanhXLHD").ToString
                    v.ApiUser = dt.Rows(0).Item("ApiUser").ToString.Trim
                    v.ApiPassword = dt.Rows(0).Item("ApiPassword").ToString.Trim
                    v.ApiKey = dt.Rows(0).Item("ApiKey").ToString.Trim
                    v.HostBaoGiaoThuBuoiTruoc = IIf(dt.Rows(0).Item("HostBaoGiaoThuBuoiTruoc").ToString = "", "", dt.Rows(0).Item("HostBaoGiaoThuBuoiTruoc").ToString)
                    v.HostHopDong = IIf(dt.Rows(0).Item("HostHopDong").ToString = "", "", dt.Rows(0).Item("HostHopDong").ToString)
                    v.HostHoaDon = IIf(dt.Rows(0).Item("HostHoaDon").ToString = "", "", dt.Rows(0).Item("HostHoaDon").ToString)
                    v.HostKhachHang = IIf(dt.Rows(0).Item("HostKhachHang").ToString = "", "", dt.Rows(0).Item("HostKhachHang").ToString)
                    v.MaMauZalo = dt.Rows(0).Item("MaMauZalo").ToString
                    v.HostZalo = IIf(dt.Rows(0).Item("HostZalo").ToString = "", "", dt.Rows(0).Item("HostZalo").ToString)
                    v.HostHoaDonDienTu = IIf(dt.Rows(0).Item("HostHoaDonDienTu").ToString = "", "", dt.Rows(0).Item("HostHoaDonDienTu").ToString)
                    v.HostTraCuuHoaDon = IIf(dt.Rows(0).Item("HostTraCuuHoaDon").ToString = "", "", dt.Rows(0).Item("HostTraCuuHoaDon").ToString)
                    v.TaiKhoanHoaDon = dt.Rows(0).Item("TaiKhoanHoaDon").ToString.Trim
                    v.MatKhauHoaDon = dt.Rows(0).Item("MatKhauHoaDon").ToString.Trim
                    v.MaSoThueHoaDon = dt.Rows(0).Item("MaSoThueHoaDon").ToString.Trim
                    v.KyHieuHoaDon = IIf(dt.Rows(0).Item("KyHieuHoaDon").ToString = "", "", dt.Rows(0).Item("KyHieuHoaDon").ToString)
                    v.MauSoHoaDon = IIf(dt.Rows(0).Item("MauSoHoaDon").ToString = "", "", dt.Rows(0).Item("MauSoHoaDon").ToString)
                    v.TokenHoaDon = dt.Rows(0).Item("TokenHoaDon").ToString.Trim
                    v.HostSms = IIf(dt.Rows(0).Item("HostSms").ToString = "", "", dt.Rows(0).Item("HostSms").ToString)
                    v.SmsUser = IIf(dt.Rows(0).Item("SmsUser").ToString = "", "", dt.Rows(0).Item("SmsUser").ToString)
                    v.SmsPassword = IIf(dt.Rows(0).Item("SmsPassword").ToString = "", "", dt.Rows(0).Item("SmsPassword").ToString)
                    v.SmsSender = IIf(dt.Rows(0).Item("SmsSender").ToString = "", "", dt.Rows(0).Item("SmsSender").ToString)
                    v.SmsTemplate = dt.Rows(0).Item("SmsTemplate").ToString.Trim
                    ' The maximum SMS count must hold an integer, because empty text makes CInt
                    ' throw and stops the remaining assignments.
                    v.SoLuongSmsToiDa = CInt(dt.Rows(0).Item("SoLuongSmsToiDa").ToString.Trim)
                    ' As with the auto-save interval, an empty wait time becomes the number 0 and
                    ' other text is passed on unchanged.
                    v.ThoiGianChoSms = IIf(dt.Rows(0).Item("ThoiGianChoSms").ToString = "", 0, dt.Rows(0).Item("ThoiGianChoSms").ToString)
                    v.HostChuKySo = dt.Rows(0).Item("HostChuKySo").ToString.Trim
                    v.TaiKhoanChuKySo = dt.Rows(0).Item("TaiKhoanChuKySo").ToString.Trim
                    v.MatKhauChuKySo = dt.Rows(0).Item("MatKhauChuKySo").ToString.Trim
                    v.SerialChuKySo = dt.Rows(0).Item("SerialChuKySo").ToString.Trim
                    v.HostBackup = dt.Rows(0).Item("HostBackup").ToString.Trim
                    v.UserBackup = dt.Rows(0).Item("UserBackup").ToString.Trim
                    v.PasswordBackup = dt.Rows(0).Item("PasswordBackup").ToString.Trim
                    v.PathBackup = dt.Rows(0).Item("PathBackup").ToString.Trim
                    v.PortBackup = dt.Rows(0).Item("PortBackup").ToString.Trim
                    ' When the trimmed value from v.NZ is empty, the drive folder is set to empty.
                    ' Otherwise it is re-read from the column and trimmed.
                    If Trim(v.NZ(Of String)(dt.Rows(0).Item("ThuMucDrive"))) = "" Then v.ThuMucDrive = "" Else v.ThuMucDrive = dt.Rows(0).Item("ThuMucDrive").ToString.Trim
                    v.ClientIdDrive = dt.Rows(0).Item("ClientIdDrive").ToString.Trim
                    v.ClientSecretDrive = dt.Rows(0).Item("ClientSecretDrive").ToString.Trim
                    v.RefreshTokenDrive = dt.Rows(0).Item("RefreshTokenDrive").ToString.Trim
                Else
                    ' Only these three mail fields are reset in this branch. Every other field on
                    ' v keeps what it held before.
                    v.MailSenderPassword = ""
                    v.SenderMailAdress = ""
                    v.CCMailAdress = ""
                End If
            End If
            ' dt was passed ByVal, so this clears only the local copy of the reference. The
            ' caller's table variable and its rows are untouched.
            dt = Nothing
        Catch ex As Exception
            ' The exception is logged together with this form and not rethrown, so callers cannot
            ' tell that the load stopped partway.
            v.LogError(ex, Me)
        End Try
    End Sub

End Class
