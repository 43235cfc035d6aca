Imports System.Security.Cryptography
Imports System.IO
Imports System.Guid
Imports Mellelio.BillAcceptor
Imports Mellelio.BillAcceptor.Dispenser
Imports Mellelio.BillAcceptor.Dispenser.Mellelio
Imports Mellelio.BillAcceptor.Response
Imports Mellelio.BillAcceptor.Mellelio
Imports System.Management
Imports System.Threading.Thread
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

End Class
