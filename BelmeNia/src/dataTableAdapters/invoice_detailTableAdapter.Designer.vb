Option Strict Off
Option Explicit On

Namespace dataTableAdapters
    
    Partial Public Class invoice_detailTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private _connection As Global.System.Data.OleDb.OleDbConnection
        
        Private _commandCollection() As Global.System.Data.OleDb.OleDbCommand
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.OleDb.OleDbConnection()
            Me._connection.ConnectionString = Global.BelmeNia.My.MySettings.Default.dataConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand(15) {}
            Me._commandCollection(0) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "select * from invoice_detail"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "Delete from invoice_Detail"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(2).Connection = Me.Connection
            Me._commandCollection(2).CommandText = "DELETE FROM `invoice_detail` WHERE (`id_invoice` = ?) AND (`id_account` = ?) AND" & _
                " (`id_invdate` = ?) AND (`id_seq` = ?) "
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_invoice", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_invoice", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_account", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_invdate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_invdate", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_seq", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_seq", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(3) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(3).Connection = Me.Connection
            Me._commandCollection(3).CommandText = "SELECT id_PO, id_account, id_amt, id_billto, id_code, id_contract, id_ctype, id_d"& _
                "dcno, id_desc, id_discdate, id_discount, id_downpmtitem, id_downpmtunit, id_driv"& _
                "er, id_duedate, id_full, id_glloc, id_idate, id_invdate, id_invoice, id_item, id"& _
                "_lat, id_loc, id_long, id_meter, id_moneydown, id_paytype, id_percentfull, id_qt"& _
                "y, id_salesgl, id_seq, id_tank, id_tax, id_taxcode, id_tdlodn, id_term, id_termc"& _
                "ode, id_timestamp, id_trancode, id_transferitem, id_trantype, id_upr FROM invoic"& _
                "e_detail WHERE (id_account = ?)"
            Me._commandCollection(3).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(4) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(4).Connection = Me.Connection
            Me._commandCollection(4).CommandText = "SELECT invoice_detail.id_PO, invoice_detail.id_account, invoice_detail.id_amt, in"& _
                "voice_detail.id_billto, invoice_detail.id_code, invoice_detail.id_contract, invo"& _
                "ice_detail.id_ctype, invoice_detail.id_ddcno, invoice_detail.id_desc, invoice_de"& _
                "tail.id_discdate, invoice_detail.id_discount, invoice_detail.id_downpmtitem, inv"& _
                "oice_detail.id_downpmtunit, invoice_detail.id_driver, invoice_detail.id_duedate,"& _
                " invoice_detail.id_full, invoice_detail.id_glloc, invoice_detail.id_idate, invoi"& _
                "ce_detail.id_invdate, invoice_detail.id_invoice, invoice_detail.id_item, invoice"& _
                "_detail.id_lat, invoice_detail.id_loc, invoice_detail.id_long, invoice_detail.id"& _
                "_meter, invoice_detail.id_moneydown, invoice_detail.id_paytype, invoice_detail.i"& _
                "d_percentfull, invoice_detail.id_qty, invoice_detail.id_salesgl, invoice_detail."& _
                "id_seq, invoice_detail.id_tank, invoice_detail.id_tax, invoice_detail.id_taxcode"& _
                ", invoice_detail.id_tdlodn, invoice_detail.id_term, invoice_detail.id_termcode, "& _
                "invoice_detail.id_timestamp, invoice_detail.id_trancode, invoice_detail.id_trans"& _
                "feritem, invoice_detail.id_trantype, invoice_detail.id_upr FROM (invoice_detail "& _
                "INNER JOIN invoice_header ON invoice_detail.id_invoice = invoice_header.ih_invoi"& _
                "ce AND invoice_detail.id_account = invoice_header.ih_account AND invoice_detail."& _
                "id_invdate = invoice_header.ih_invdate) WHERE (invoice_detail.id_invdate = ?) AN"& _
                "D (invoice_header.ih_status <> 9)"
            Me._commandCollection(4).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(4).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_invdate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_invdate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(5) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(5).Connection = Me.Connection
            Me._commandCollection(5).CommandText = "SELECT invoice_detail.id_PO, invoice_detail.id_account, invoice_detail.id_amt, in"& _
                "voice_detail.id_billto, invoice_detail.id_code, invoice_detail.id_contract, invo"& _
                "ice_detail.id_ctype, invoice_detail.id_ddcno, invoice_detail.id_desc, invoice_de"& _
                "tail.id_discdate, invoice_detail.id_discount, invoice_detail.id_downpmtitem, inv"& _
                "oice_detail.id_downpmtunit, invoice_detail.id_driver, invoice_detail.id_duedate,"& _
                " invoice_detail.id_full, invoice_detail.id_glloc, invoice_detail.id_idate, invoi"& _
                "ce_detail.id_invdate, invoice_detail.id_invoice, invoice_detail.id_item, invoice"& _
                "_detail.id_lat, invoice_detail.id_loc, invoice_detail.id_long, invoice_detail.id"& _
                "_meter, invoice_detail.id_moneydown, invoice_detail.id_paytype, invoice_detail.i"& _
                "d_percentfull, invoice_detail.id_qty, invoice_detail.id_salesgl, invoice_detail."& _
                "id_seq, invoice_detail.id_tank, invoice_detail.id_tax, invoice_detail.id_taxcode"& _
                ", invoice_detail.id_tdlodn, invoice_detail.id_term, invoice_detail.id_termcode, "& _
                "invoice_detail.id_timestamp, invoice_detail.id_trancode, invoice_detail.id_trans"& _
                "feritem, invoice_detail.id_trantype, invoice_detail.id_upr FROM (invoice_detail "& _
                "INNER JOIN invoice_header ON invoice_detail.id_invoice = invoice_header.ih_invoi"& _
                "ce AND invoice_detail.id_account = invoice_header.ih_account AND invoice_detail."& _
                "id_invdate = invoice_header.ih_invdate) WHERE (invoice_detail.id_invdate = ?) AN"& _
                "D (invoice_header.ih_status <> 9) AND (invoice_detail.id_driver = ?)"
            Me._commandCollection(5).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(5).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_invdate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_invdate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(5).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_driver", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_driver", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(6) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(6).Connection = Me.Connection
            Me._commandCollection(6).CommandText = "SELECT invoice_detail.id_PO, invoice_detail.id_account, invoice_detail.id_amt, in"& _
                "voice_detail.id_billto, invoice_detail.id_code, invoice_detail.id_contract, invo"& _
                "ice_detail.id_ctype, invoice_detail.id_ddcno, invoice_detail.id_desc, invoice_de"& _
                "tail.id_discdate, invoice_detail.id_discount, invoice_detail.id_downpmtitem, inv"& _
                "oice_detail.id_downpmtunit, invoice_detail.id_driver, invoice_detail.id_duedate,"& _
                " invoice_detail.id_full, invoice_detail.id_glloc, invoice_detail.id_idate, invoi"& _
                "ce_detail.id_invdate, invoice_detail.id_invoice, invoice_detail.id_item, invoice"& _
                "_detail.id_lat, invoice_detail.id_loc, invoice_detail.id_long, invoice_detail.id"& _
                "_meter, invoice_detail.id_moneydown, invoice_detail.id_paytype, invoice_detail.i"& _
                "d_percentfull, invoice_detail.id_qty, invoice_detail.id_salesgl, invoice_detail."& _
                "id_seq, invoice_detail.id_tank, invoice_detail.id_tax, invoice_detail.id_taxcode"& _
                ", invoice_detail.id_tdlodn, invoice_detail.id_term, invoice_detail.id_termcode, "& _
                "invoice_detail.id_timestamp, invoice_detail.id_trancode, invoice_detail.id_trans"& _
                "feritem, invoice_detail.id_trantype, invoice_detail.id_upr FROM (invoice_detail "& _
                "INNER JOIN item_master ON invoice_detail.id_item = item_master.im_item) WHERE (i"& _
                "nvoice_detail.id_account = ?) AND (invoice_detail.id_tank <> 0) OR (invoice_deta"& _
                "il.id_account = ?) AND (item_master.im_track <> 0) OR (invoice_detail.id_account "& _
                "= ?) AND (item_master.im_energy <> 0)"
            Me._commandCollection(6).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(6).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(6).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_account1", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(6).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_account2", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(7) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(7).Connection = Me.Connection
            Me._commandCollection(7).CommandText = "SELECT id_PO, id_account, id_amt, id_billto, id_code, id_contract, id_ctype, id_d"& _
                "dcno, id_desc, id_discdate, id_discount, id_downpmtitem, id_downpmtunit, id_driv"& _
                "er, id_duedate, id_full, id_glloc, id_idate, id_invdate, id_invoice, id_item, id"& _
                "_lat, id_loc, id_long, id_meter, id_moneydown, id_paytype, id_percentfull, id_qt"& _
                "y, id_salesgl, id_seq, id_tank, id_tax, id_taxcode, id_tdlodn, id_term, id_termc"& _
                "ode, id_timestamp, id_trancode, id_transferitem, id_trantype, id_upr FROM invoic"& _
                "e_detail WHERE (id_invoice = ?) AND (id_account = ?) AND (id_invdate = ?) ORDER "& _
                "BY id_invoice"
            Me._commandCollection(7).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(7).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_invoice", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_invoice", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(7).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(7).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_invdate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_invdate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(8) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(8).Connection = Me.Connection
            Me._commandCollection(8).CommandText = "SELECT id_PO, id_account, id_amt, id_billto, id_code, id_contract, id_ctype, id_d"& _
                "dcno, id_desc, id_discdate, id_discount, id_downpmtitem, id_downpmtunit, id_driv"& _
                "er, id_duedate, id_full, id_glloc, id_idate, id_invdate, id_invoice, id_item, id"& _
                "_lat, id_loc, id_long, id_meter, id_moneydown, id_paytype, id_percentfull, id_qt"& _
                "y, id_salesgl, id_seq, id_tank, id_tax, id_taxcode, id_tdlodn, id_term, id_termc"& _
                "ode, id_timestamp, id_trancode, id_transferitem, id_trantype, id_upr FROM invoic"& _
                "e_detail WHERE (id_invoice = ?) AND (id_account = ?) AND (id_invdate = ?) AND (i"& _
                "d_driver = ?) ORDER BY id_invoice"
            Me._commandCollection(8).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(8).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_invoice", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_invoice", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(8).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(8).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_invdate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_invdate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(8).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_driver", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_driver", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(9) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(9).Connection = Me.Connection
            Me._commandCollection(9).CommandText = "SELECT id_PO, id_account, id_amt, id_billto, id_code, id_contract, id_ctype, id_d"& _
                "dcno, id_desc, id_discdate, id_discount, id_downpmtitem, id_downpmtunit, id_driv"& _
                "er, id_duedate, id_full, id_glloc, id_idate, id_invdate, id_invoice, id_item, id"& _
                "_lat, id_loc, id_long, id_meter, id_moneydown, id_paytype, id_percentfull, id_qt"& _
                "y, id_salesgl, id_seq, id_tank, id_tax, id_taxcode, id_tdlodn, id_term, id_termc"& _
                "ode, id_timestamp, id_trancode, id_transferitem, id_trantype, id_upr FROM invoic"& _
                "e_detail WHERE (id_invoice = ?) AND (id_account = ?) AND (id_invdate = ?) ORDER "& _
                "BY id_seq"
            Me._commandCollection(9).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_invoice", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_invoice", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_invdate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_invdate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(10) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(10).Connection = Me.Connection
            Me._commandCollection(10).CommandText = "select sum(id_qty) from invoice_detail, invoice_header where id_invoice = ih_invoi"& _
                "ce and id_invdate = ih_invdate and id_tax = 0 and id_idate > ? and id_item = ? a"& _
                "nd ih_status <> 9"
            Me._commandCollection(10).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(10).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_idate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_idate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(10).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_item", Global.System.Data.OleDb.OleDbType.WChar, 15, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_item", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(11) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(11).Connection = Me.Connection
            Me._commandCollection(11).CommandText = "select sum(id_qty) from invoice_detail, invoice_header where id_invoice = ih_invoi"& _
                "ce and id_invdate = ih_invdate and id_tax = 0 and id_idate > ? and id_transferit"& _
                "em = ? and ih_status <> 9"
            Me._commandCollection(11).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(11).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_idate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_idate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(11).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_transferitem", Global.System.Data.OleDb.OleDbType.WChar, 15, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_transferitem", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(12) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(12).Connection = Me.Connection
            Me._commandCollection(12).CommandText = "SELECT SUM(id_qty) FROM invoice_detail, invoice_header WHERE id_invoice = ih_invo"& _
                "ice AND id_invdate = ih_invdate AND id_account = ih_account AND (invoice_detail."& _
                "id_idate = ?) AND (invoice_detail.id_item = ?) AND (invoice_header.ih_status <> "& _
                "9)"
            Me._commandCollection(12).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(12).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_idate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_idate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(12).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_item", Global.System.Data.OleDb.OleDbType.WChar, 15, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_item", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(13) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(13).Connection = Me.Connection
            Me._commandCollection(13).CommandText = "SELECT SUM(id_qty) FROM invoice_detail, invoice_header WHERE id_invoice = ih_invo"& _
                "ice AND id_invdate = ih_invdate AND id_account = ih_account AND (invoice_detail."& _
                "id_idate = ?) AND (invoice_detail.id_transferitem = ?) AND (invoice_header.ih_st"& _
                "atus <> 9)"
            Me._commandCollection(13).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(13).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_idate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_idate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(13).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_transferitem", Global.System.Data.OleDb.OleDbType.WChar, 15, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_transferitem", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(14) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(14).Connection = Me.Connection
            Me._commandCollection(14).CommandText = "SELECT SUM(id_qty) FROM invoice_detail, invoice_header WHERE id_invoice = ih_invo"& _
                "ice AND id_invdate = ih_invdate AND id_account = ih_account AND (invoice_detail."& _
                "id_idate > ?) AND (invoice_detail.id_item = ?) AND (invoice_header.ih_status <> "& _
                "9)"
            Me._commandCollection(14).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(14).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_idate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_idate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(14).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_item", Global.System.Data.OleDb.OleDbType.WChar, 15, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_item", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(15) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(15).Connection = Me.Connection
            Me._commandCollection(15).CommandText = "select sum(id_qty) from invoice_detail, invoice_header where id_invoice = ih_invoi"& _
                "ce and id_invdate = ih_invdate and id_tax =0 and id_idate > ? and id_transferite"& _
                "m = ? and ih_status <> 9"
            Me._commandCollection(15).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(15).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_idate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_idate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(15).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("id_transferitem", Global.System.Data.OleDb.OleDbType.WChar, 15, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "id_transferitem", Global.System.Data.DataRowVersion.Current, false, Nothing))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As data.invoice_detailDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function Fill_account(ByVal dataTable As data.invoice_detailDataTable, ByVal id_account As Integer) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(3)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(id_account,Integer)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function Fill_Date(ByVal dataTable As data.invoice_detailDataTable, ByVal id_invdate As Date) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(4)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(id_invdate,Date)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function Fill_Date_Driver(ByVal dataTable As data.invoice_detailDataTable, ByVal id_invdate As Date, ByVal id_driver As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(5)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(id_invdate,Date)
            If (id_driver.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(id_driver.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function Fill_Deliveries(ByVal dataTable As data.invoice_detailDataTable, ByVal id_account As Integer, ByVal id_account1 As Integer, ByVal id_account2 As Integer) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(6)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(id_account,Integer)
            Me.Adapter.SelectCommand.Parameters(1).Value = CType(id_account1,Integer)
            Me.Adapter.SelectCommand.Parameters(2).Value = CType(id_account2,Integer)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function Fill_invoice_Account_Date(ByVal dataTable As data.invoice_detailDataTable, ByVal id_invoice As Integer, ByVal id_account As Integer, ByVal id_invdate As Date) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(7)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(id_invoice,Integer)
            Me.Adapter.SelectCommand.Parameters(1).Value = CType(id_account,Integer)
            Me.Adapter.SelectCommand.Parameters(2).Value = CType(id_invdate,Date)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function Fill_Invoice_Account_Date_Driver(ByVal dataTable As data.invoice_detailDataTable, ByVal id_invoice As Integer, ByVal id_account As Integer, ByVal id_invdate As Date, ByVal id_driver As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(8)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(id_invoice,Integer)
            Me.Adapter.SelectCommand.Parameters(1).Value = CType(id_account,Integer)
            Me.Adapter.SelectCommand.Parameters(2).Value = CType(id_invdate,Date)
            If (id_driver.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(3).Value = CType(id_driver.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(3).Value = Global.System.DBNull.Value
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function Fill_Invoice_Account_Date_Seq(ByVal dataTable As data.invoice_detailDataTable, ByVal id_invoice As Integer, ByVal id_account As Integer, ByVal id_invdate As Date) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(9)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(id_invoice,Integer)
            Me.Adapter.SelectCommand.Parameters(1).Value = CType(id_account,Integer)
            Me.Adapter.SelectCommand.Parameters(2).Value = CType(id_invdate,Date)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As data.invoice_detailDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class
    
End Namespace
