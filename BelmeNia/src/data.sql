-- The local database (data.mdb): one table for each table the program reads and writes,
-- in Access SQL. The program makes data.mdb from this file when it is missing.

CREATE TABLE account_detail (
  ad_account INT,
  ad_loc INT,
  ad_termcode TEXT,
  ad_balance DOUBLE,
  ad_bal30 DOUBLE,
  ad_bal60 DOUBLE,
  ad_bal90 DOUBLE,
  ad_over90 DOUBLE,
  ad_budget DOUBLE,
  ad_prepaid DOUBLE
);

CREATE TABLE account_exempt (
  ae_account INT,
  ae_taxcode TEXT,
  ae_prompt INT,
  ae_verifyDate INT,
  ae_expDate DATETIME
);

CREATE TABLE account_master (
  am_account INT,
  am_company TEXT,
  am_firstname TEXT,
  am_mi TEXT,
  am_lastname TEXT,
  am_display TEXT,
  am_address1 TEXT,
  am_address2 TEXT,
  am_city TEXT,
  am_state TEXT,
  am_zip INT,
  am_phone TEXT,
  am_csmphn TEXT,
  am_cod TEXT,
  am_budget DOUBLE,
  am_taxcode TEXT,
  am_prepay TEXT,
  am_armemo TEXT,
  am_cycle INT,
  am_pricetype TEXT,
  am_termcode INT,
  am_pestlic TEXT,
  am_pestexp DATETIME,
  am_creditlimit DOUBLE,
  am_csmber TEXT,
  am_discount INT,
  am_poreq TEXT,
  am_active TEXT,
  am_achCust TEXT,
  am_transferAcct TEXT,
  am_transferLoc INT,
  am_modified INT,
  am_updated DATETIME,
  PRIMARY KEY (am_account)
);

CREATE TABLE agronomy_disclaimers (
  ad_loc INT,
  ad_blenddsic TEXT,
  ad_spraydisc TEXT,
  ad_spraypolicy TEXT,
  PRIMARY KEY (ad_loc)
);

CREATE TABLE appliance_master (
  am_appliance TEXT,
  am_desc TEXT,
  am_galperday DOUBLE,
  PRIMARY KEY (am_appliance)
);

CREATE TABLE blend_detail (
  bd_bid INT,
  bd_account INT,
  bd_seq INT,
  bd_printseq INT,
  bd_item TEXT,
  bd_code TEXT,
  bd_type TEXT,
  bd_price DOUBLE,
  bd_amount DOUBLE,
  bd_cost DOUBLE,
  bd_rate DOUBLE,
  bd_qty DOUBLE,
  bd_ua TEXT,
  bd_us TEXT,
  bd_requested DOUBLE,
  bd_analysis DOUBLE,
  bd_used INT
);

CREATE TABLE blend_master (
  bm_bid INT,
  bm_account INT,
  bm_orderdate DATETIME,
  bm_loc INT,
  bm_formula INT,
  bm_item TEXT,
  bm_blendtype TEXT,
  bm_qty DOUBLE,
  bm_weight DOUBLE,
  bm_acres DOUBLE,
  bm_batches INT,
  bm_N DOUBLE,
  bm_P DOUBLE,
  bm_K DOUBLE,
  bm_S DOUBLE,
  bm_comments TEXT,
  bm_comment1 TEXT,
  bm_comment2 TEXT,
  bm_comment3 TEXT,
  bm_comment4 TEXT,
  bm_pickno TEXT,
  bm_grid TEXT,
  bm_salesman TEXT,
  bm_filled INT,
  bm_pulled INT,
  bm_liquid INT,
  bm_split INT,
  bm_farm TEXT,
  bm_field TEXT,
  bm_crop TEXT,
  bm_operator INT,
  bm_license TEXT,
  bm_expdate DATETIME,
  bm_machine INT,
  bm_vrt BIT,
  bm_modified INT,
  bm_updated DATETIME,
  PRIMARY KEY (bm_bid, bm_account)
);

CREATE TABLE bulk_tanks (
  bt_tank INT,
  bt_desc TEXT
);

CREATE TABLE cod_codes (
  cc_cod TEXT,
  cc_desc TEXT,
  cc_override INT,
  PRIMARY KEY (cc_cod)
);

CREATE TABLE company_info (
  ci_billthru INT,
  ci_company TEXT,
  ci_address1 TEXT,
  ci_address2 TEXT,
  ci_city TEXT,
  ci_state TEXT,
  ci_zip TEXT,
  ci_phone TEXT,
  PRIMARY KEY (ci_billthru)
);

CREATE TABLE contract_master (
  cm_contract INT,
  cm_account INT,
  cm_seq INT DEFAULT 0,
  cm_type TEXT,
  cm_desc TEXT,
  cm_item TEXT,
  cm_upr DOUBLE,
  cm_initial DOUBLE,
  cm_balance DOUBLE,
  cm_amtbalance DOUBLE DEFAULT 0,
  cm_deposit DOUBLE,
  cm_cap DOUBLE,
  cm_created DATETIME,
  cm_active DATETIME,
  cm_expires DATETIME,
  cm_tankseq INT DEFAULT 0,
  cm_plevel TEXT,
  cm_mditem TEXT,
  cm_mdpay DOUBLE,
  cm_mdterm TEXT,
  cm_multiLine TEXT,
  cm_bloc INT,
  cm_eloc INT,
  cm_bflc INT,
  cm_eflc INT,
  PRIMARY KEY (cm_contract, cm_account, cm_seq)
);

CREATE TABLE crop_master (
  cm_crop TEXT,
  cm_desc TEXT,
  cm_N1 DOUBLE,
  cm_N2 DOUBLE,
  PRIMARY KEY (cm_crop)
);

CREATE TABLE discount_codes (
  dc_discount INT,
  dc_desc TEXT,
  dc_type TEXT,
  dc_term INT,
  dc_qora TEXT,
  dc_rate DOUBLE,
  PRIMARY KEY (dc_discount)
);

CREATE TABLE discount_lines (
  dl_item TEXT,
  dl_desc TEXT,
  dl_percent DOUBLE DEFAULT 0.0,
  dl_rate DOUBLE DEFAULT 0.0,
  dl_xover DOUBLE DEFAULT 0.0,
  PRIMARY KEY (dl_item)
);

CREATE TABLE Display_Accounts (
  da_account INT,
  da_lookup TEXT,
  PRIMARY KEY (da_account)
);

CREATE TABLE driver_master (
  dm_driver INT,
  dm_name TEXT
);

CREATE TABLE driver_shift (
  dsdrvr INT,
  dsdt INT,
  dslc INT,
  dstruck TEXT,
  dsshift INT,
  dsbodom TEXT,
  dseodom TEXT,
  dsdt1 INT,
  dsdt2 INT,
  dsmodified INT
);

CREATE TABLE farm_master (
  fm_farm TEXT,
  fm_account INT,
  fm_desc TEXT,
  fm_county TEXT,
  fm_township TEXT,
  fm_range TEXT,
  fm_section TEXT,
  fm_directions TEXT,
  fm_modified INT,
  fm_updated DATETIME,
  PRIMARY KEY (fm_farm, fm_account)
);

CREATE TABLE field_crops (
  fc_account INT,
  fc_farm TEXT,
  fc_field TEXT,
  fc_year INT,
  fc_crop TEXT
);

CREATE TABLE field_images (
  fi_account INT,
  fi_farm TEXT,
  fi_field TEXT,
  fi_type INT,
  fi_image TEXT
);

CREATE TABLE field_master (
  fd_field TEXT,
  fd_farm TEXT,
  fd_account INT,
  fd_desc1 TEXT,
  fd_acres DOUBLE,
  fd_modified INT,
  fd_updated DATETIME,
  PRIMARY KEY (fd_field, fd_farm, fd_account)
);

CREATE TABLE final_factor (
  ff_item TEXT,
  ff_factor DOUBLE,
  PRIMARY KEY (ff_item)
);

CREATE TABLE formula_derived (
  fr_formula INT,
  fr_derived01 DOUBLE,
  fr_derived02 DOUBLE,
  fr_derived03 DOUBLE,
  fr_derived04 DOUBLE,
  fr_derived05 DOUBLE,
  fr_derived06 DOUBLE,
  fr_derived07 DOUBLE,
  fr_derived08 DOUBLE,
  fr_derived09 DOUBLE,
  fr_derived10 DOUBLE,
  PRIMARY KEY (fr_formula)
);

CREATE TABLE formula_detail (
  fd_formula INT,
  fd_item TEXT,
  fd_ftype TEXT,
  fd_use BIT,
  fd_seqB INT,
  fd_seqM INT,
  fd_seqP INT
);

CREATE TABLE formula_master (
  fm_formula INT,
  fm_desc TEXT,
  fm_item TEXT,
  fm_liquid INT,
  fm_water DOUBLE,
  fm_clay DOUBLE,
  PRIMARY KEY (fm_formula)
);

CREATE TABLE fuel_calls (
  fc_account INT,
  fc_tank INT,
  fc_date INT,
  fc_time INT,
  fc_modified INT,
  fc_updated DATETIME,
  fc_cdate DATETIME,
  fc_nxdd INT,
  fc_name TEXT,
  fc_fuel TEXT,
  fc_use TEXT,
  fc_delivery TEXT,
  fc_driver INT,
  fc_route TEXT,
  fc_lat DOUBLE,
  fc_long DOUBLE,
  fc_address1 TEXT,
  fc_address2 TEXT,
  fc_address3 TEXT,
  fc_city TEXT,
  fc_state TEXT,
  fc_rdate DATETIME,
  fc_pfull DOUBLE,
  fc_fill TEXT,
  fc_quantity DOUBLE,
  fc_ouser TEXT,
  fc_ocomment1 TEXT,
  fc_ocomment2 TEXT,
  fc_cuser TEXT,
  fc_ccomment1 TEXT,
  fc_ccomment2 TEXT,
  fc_dnot TEXT,
  fc_scheduled TEXT,
  fc_sdate DATETIME,
  fc_sseq INT,
  fc_struck INT,
  fc_item1 TEXT,
  fc_item2 TEXT,
  fc_item3 TEXT,
  fc_status INT,
  fc_inv INT,
  fc_type TEXT,
  fc_balance DOUBLE,
  fc_comment1 TEXT,
  fc_comment2 TEXT,
  fc_comment3 TEXT,
  fc_comment4 TEXT,
  fc_homephone TEXT,
  fc_cellphone TEXT,
  fc_tankdesc TEXT,
  fc_cod TEXT,
  fc_truck TEXT,
  fc_date2 TEXT,
  fc_armemo TEXT,
  fc_prtp TEXT,
  fc_ptyp TEXT,
  fc_contract INT,
  fc_township TEXT,
  fc_leak TEXT,
  fc_runout TEXT,
  fc_lastfill DATETIME,
  fc_contact TEXT,
  fc_closingInfo TEXT DEFAULT '',
  fc_bigComment TEXT,
  fc_percentfull INT,
  fc_overrideCOD TEXT,
  fc_billTo TEXT DEFAULT '',
  fc_routeSeq INT,
  fc_newCall TEXT,
  fc_upr DOUBLE,
  fc_pulled INT,
  fc_lastDeliberyDate DATETIME,
  fc_commentBack TEXT DEFAULT '',
  fc_paytype TEXT,
  fc_poNumber TEXT,
  fc_callID TEXT,
  fc_invoiceNumber INT DEFAULT 0,
  fc_tankSize INT,
  fc_fixedDays INT,
  fc_kfact INT,
  fc_tankGroup INT,
  fc_closingDate INT,
  fc_discount INT,
  fc_billToOnFly INT,
  PRIMARY KEY (fc_account, fc_tank, fc_date, fc_time)
);

CREATE TABLE fuel_truck (
  ft_truck INT,
  ft_desc TEXT
);

CREATE TABLE inventory_balance (
  ie_date DATETIME,
  ie_item TEXT,
  ie_desc TEXT,
  ie_previous DOUBLE,
  ie_loaded DOUBLE,
  ie_unloaded DOUBLE,
  ie_delivered DOUBLE,
  ie_computed DOUBLE,
  ie_actual DOUBLE,
  PRIMARY KEY (ie_date, ie_item)
);

CREATE TABLE inventory_blends (
  ib_blend TEXT,
  ib_seq INT,
  ib_item TEXT,
  ib_qty DOUBLE
);

CREATE TABLE inventory_received (
  ir_date DATETIME,
  ir_transaction INT,
  ir_item TEXT,
  ir_seq INT,
  ir_desc TEXT,
  ir_invoice TEXT,
  ir_vendor TEXT,
  ir_qty DOUBLE,
  ir_balance DOUBLE,
  PRIMARY KEY (ir_date, ir_transaction, ir_item)
);

CREATE TABLE invoice_detail (
  id_invoice INT,
  id_account INT,
  id_invdate DATETIME,
  id_seq INT,
  id_PO TEXT,
  id_amt DOUBLE DEFAULT 0,
  id_billto INT DEFAULT 0,
  id_code TEXT,
  id_contract INT DEFAULT 0,
  id_ctype TEXT DEFAULT '',
  id_ddcno INT DEFAULT 0,
  id_desc TEXT,
  id_discdate DATETIME,
  id_discount INT DEFAULT 0,
  id_downpmtitem TEXT DEFAULT '',
  id_downpmtunit DOUBLE DEFAULT 0,
  id_driver INT,
  id_duedate DATETIME,
  id_full DOUBLE,
  id_glloc INT DEFAULT 0,
  id_idate DATETIME,
  id_item TEXT DEFAULT '',
  id_lat DOUBLE,
  id_loc INT,
  id_long DOUBLE,
  id_meter DOUBLE DEFAULT 0,
  id_moneydown DOUBLE DEFAULT 0,
  id_paytype TEXT DEFAULT '',
  id_percentfull DOUBLE,
  id_qty DOUBLE DEFAULT 0,
  id_salesgl TEXT DEFAULT '',
  id_tank INT,
  id_tax INT DEFAULT 0,
  id_taxcode TEXT DEFAULT '',
  id_tdlodn INT DEFAULT 0,
  id_term INT DEFAULT 0,
  id_termcode TEXT,
  id_timestamp TEXT DEFAULT '',
  id_trancode TEXT,
  id_transferitem TEXT,
  id_trantype TEXT,
  id_upr DOUBLE DEFAULT 0,
  PRIMARY KEY (id_invoice, id_account, id_invdate, id_seq)
);

CREATE TABLE invoice_detail2 (
  id_invoice INT,
  id_account INT,
  id_invdate DATETIME,
  id_seq INT,
  id_truck TEXT,
  id_priceLevel TEXT,
  id_beginningPercent DOUBLE,
  id_callDate INT,
  id_callTime INT,
  id_feecancelled TEXT
);

CREATE TABLE invoice_header (
  ih_invoice INT,
  ih_account INT,
  ih_invdate DATETIME,
  ih_loc INT,
  ih_driver INT,
  ih_duedate DATETIME,
  ih_amount DOUBLE,
  ih_balance DOUBLE,
  ih_billthru INT,
  ih_check TEXT DEFAULT '0',
  ih_po TEXT,
  ih_comment1 TEXT,
  ih_comment2 TEXT,
  ih_comment3 TEXT,
  ih_delivery INT,
  ih_status INT,
  ih_pulled INT DEFAULT 0,
  ih_runout TEXT,
  ih_modified INT,
  ih_updated DATETIME,
  PRIMARY KEY (ih_invoice, ih_account, ih_invdate)
);

CREATE TABLE invoice_ranges (
  ir_type TEXT,
  ir_start INT,
  ir_end INT,
  ir_next INT,
  PRIMARY KEY (ir_type)
);

CREATE TABLE invoice_splits (
  is_invoice INT,
  is_invdate DATETIME,
  is_account INT,
  is_percent DOUBLE
);

CREATE TABLE item_balance (
  ib_item TEXT,
  ib_loc INT,
  ib_aunit TEXT,
  ib_sunit TEXT,
  ib_cost DOUBLE,
  ib_upr DOUBLE,
  ib_taxcode TEXT,
  ib_discitem TEXT,
  ib_exemptOver DOUBLE,
  ib_qtyExempt TEXT,
  ib_transferCost DOUBLE,
  ib_quantity DOUBLE,
  ib_balance DOUBLE,
  ib_date DATETIME,
  ib_modified INT,
  ib_updated DATETIME,
  PRIMARY KEY (ib_item, ib_loc)
);

CREATE TABLE item_favorites (
  if_item TEXT,
  PRIMARY KEY (if_item)
);

CREATE TABLE item_hazard (
  ih_item TEXT,
  ih_hazard1 TEXT,
  ih_hazard2 TEXT,
  ih_hazard3 TEXT,
  ih_ppe1 TEXT,
  ih_ppe2 TEXT,
  ih_ppe3 TEXT,
  ih_ppe4 TEXT,
  ih_ppe5 TEXT,
  ih_ppe6 TEXT,
  ih_rei INT,
  ih_class TEXT,
  ih_classdesc TEXT,
  ih_class1 TEXT,
  ih_class2 TEXT,
  ih_class3 TEXT,
  ih_class4 TEXT,
  ih_class5 TEXT,
  PRIMARY KEY (ih_item)
);

CREATE TABLE item_master (
  im_item TEXT,
  im_desc TEXT,
  im_display TEXT,
  im_discount INT DEFAULT 0,
  im_epa TEXT,
  im_dept TEXT,
  im_energy INT,
  im_service INT,
  im_metered INT DEFAULT 0,
  im_track INT,
  im_flc INT,
  im_restricted INT,
  im_salesgl TEXT,
  im_weight DOUBLE,
  im_packsize TEXT,
  im_packfactor DOUBLE,
  im_transfer TEXT,
  im_manualitem TEXT,
  im_chemical INT,
  im_fertilizer INT,
  im_favorite INT,
  im_modified INT,
  im_updated DATETIME,
  PRIMARY KEY (im_item)
);

CREATE TABLE item_source (
  is_item TEXT,
  is_weight DOUBLE,
  is_N DOUBLE,
  is_P DOUBLE,
  is_K DOUBLE,
  is_water DOUBLE,
  is_clay DOUBLE,
  is_ttype1 TEXT,
  is_ttype2 TEXT,
  is_ttype3 TEXT,
  is_ttype4 TEXT,
  is_ttype5 TEXT,
  is_ttype6 TEXT,
  is_ttype7 TEXT,
  is_ttype8 TEXT,
  is_tperc1 DOUBLE,
  is_tperc2 DOUBLE,
  is_tperc3 DOUBLE,
  is_tperc4 DOUBLE,
  is_tperc5 DOUBLE,
  is_tperc6 DOUBLE,
  is_tperc7 DOUBLE,
  is_tperc8 DOUBLE,
  is_modified INT,
  is_updated DATETIME,
  PRIMARY KEY (is_item)
);

CREATE TABLE machines (
  ma_machine TEXT,
  ma_loc INT,
  ma_desc TEXT,
  ma_capacity DOUBLE
);

CREATE TABLE manure_detail (
  md_account INT,
  md_farm TEXT,
  md_field TEXT,
  md_year INT,
  md_manure TEXT,
  md_rate DOUBLE,
  md_N DOUBLE,
  md_P DOUBLE,
  md_K DOUBLE
);

CREATE TABLE manure_master (
  mm_manure TEXT,
  mm_desc TEXT
);

CREATE TABLE multiple_customer (
  mc_invCust INT,
  mc_contractCust INT
);

CREATE TABLE operators (
  op_operator INT,
  op_name TEXT,
  op_epa TEXT,
  op_expdate DATETIME,
  op_machine TEXT,
  PRIMARY KEY (op_operator)
);

CREATE TABLE pay_types (
  pt_type TEXT,
  pt_desc TEXT,
  pt_feeItem TEXT,
  pt_feeType TEXT,
  pt_feeAmount DOUBLE,
  pt_feePercent DOUBLE
);

CREATE TABLE plan_detail (
  pd_account INT,
  pd_pid INT,
  pd_seq INT,
  pd_item TEXT,
  pd_desc TEXT,
  pd_stage TEXT,
  pd_starter TEXT,
  pd_uom TEXT,
  pd_qty DOUBLE,
  pd_upr DOUBLE,
  pd_amt DOUBLE,
  pd_pricetype TEXT
);

CREATE TABLE plan_master (
  pm_account INT,
  pm_pid INT,
  pm_desc TEXT,
  pm_year INT,
  pm_crop TEXT,
  pm_farm TEXT,
  pm_field TEXT,
  pm_acres DOUBLE,
  pm_yield DOUBLE,
  pm_amt DOUBLE,
  pm_reqN DOUBLE,
  pm_reqP DOUBLE,
  pm_reqK DOUBLE,
  pm_ssN DOUBLE,
  pm_ssP DOUBLE,
  pm_ssK DOUBLE,
  pm_modified INT,
  pm_updated DATETIME,
  PRIMARY KEY (pm_account, pm_pid)
);

CREATE TABLE plevel_item (
  pi_pricetype TEXT,
  pi_loc INT,
  pi_item TEXT,
  pi_desc TEXT,
  pi_display TEXT,
  pi_basis TEXT,
  pi_upr DOUBLE,
  pi_percent DOUBLE,
  pi_margin_percent DOUBLE,
  pi_margin_dollar DOUBLE,
  pi_modified INT,
  pi_updated DATETIME,
  PRIMARY KEY (pi_pricetype, pi_loc, pi_item)
);

CREATE TABLE plevel_master (
  pm_pricetype TEXT,
  pm_description TEXT,
  pm_basis TEXT,
  pm_percent DOUBLE,
  pm_amount DOUBLE,
  pm_modified INT,
  pm_updated DATETIME
);

CREATE TABLE ppe_master (
  pm_ppeid TEXT,
  pm_desc TEXT
);

CREATE TABLE price_codes (
  pc_pricecode TEXT,
  pc_price DOUBLE
);

CREATE TABLE route_master (
  rm_route TEXT,
  rm_desc TEXT,
  rm_active TEXT,
  rm_Blank TEXT,
  PRIMARY KEY (rm_route)
);

CREATE TABLE soil_tests (
  st_field TEXT,
  st_farm TEXT,
  st_account INT,
  st_year INT,
  st_Nppm DOUBLE,
  st_Pppm DOUBLE,
  st_Kppm DOUBLE,
  st_Sppm DOUBLE,
  st_organic DOUBLE,
  PRIMARY KEY (st_field, st_farm, st_account, st_year)
);

CREATE TABLE splits_detail (
  sd_group INT,
  sd_account INT,
  sd_name TEXT,
  sd_percent DOUBLE
);

CREATE TABLE splits_master (
  sm_account INT,
  sm_group INT,
  sm_desc TEXT
);

CREATE TABLE starter_master (
  sm_item TEXT,
  sm_N DOUBLE,
  sm_P DOUBLE,
  sm_K DOUBLE,
  PRIMARY KEY (sm_item)
);

CREATE TABLE state_master (
  sm_state TEXT,
  sm_desc TEXT
);

CREATE TABLE statement_cycles (
  sc_cycle INT,
  sc_day INT,
  PRIMARY KEY (sc_cycle)
);

CREATE TABLE tank_appliances (
  ta_account INT,
  ta_tank INT,
  ta_appliance TEXT,
  ta_model TEXT,
  ta_datecheck DATETIME,
  ta_dateinstall DATETIME,
  ta_galperday DOUBLE,
  ta_manufacturer TEXT,
  ta_serial TEXT,
  ta_btu INT,
  ta_shutoff TEXT,
  ta_sediment TEXT,
  ta_ctrlmodel TEXT,
  ta_ctrlmanufacturer TEXT,
  ta_pilot TEXT,
  ta_ignition TEXT,
  ta_thermostat TEXT,
  ta_burner TEXT,
  ta_ventalation TEXT,
  ta_combustion TEXT,
  ta_misc1 TEXT,
  ta_misc2 TEXT,
  ta_modified BIT,
  PRIMARY KEY (ta_account, ta_tank, ta_appliance)
);

CREATE TABLE tank_master (
  tm_account INT,
  tm_tank INT,
  tm_modified INT,
  tm_updated DATETIME,
  tm_serial TEXT,
  tm_desc TEXT,
  tm_taxcode TEXT,
  tm_lat DOUBLE,
  tm_long DOUBLE,
  tm_size INT,
  tm_kfactor INT,
  tm_lastdd INT,
  tm_nextdd INT,
  tm_lastfill DATETIME,
  tm_nextfill DATETIME,
  tm_driver INT,
  tm_route TEXT,
  tm_comment1 TEXT,
  tm_comment2 TEXT,
  tm_comment3 TEXT,
  tm_comment4 TEXT,
  tm_ins1 TEXT,
  tm_ins2 TEXT,
  tm_ins3 TEXT,
  tm_ins4 TEXT,
  tm_ins5 TEXT,
  tm_address1 TEXT,
  tm_address2 TEXT,
  tm_city TEXT,
  tm_state TEXT,
  tm_zip INT,
  tm_fuel TEXT,
  tm_fuse TEXT,
  tm_dtyp TEXT,
  tm_full DOUBLE DEFAULT 0,
  tm_pricecode TEXT,
  tm_billthru INT DEFAULT 0,
  tm_lookup TEXT,
  tm_owned TEXT,
  tm_pricetype TEXT,
  tm_lastgal DOUBLE,
  tm_name TEXT,
  tm_gascheck DATETIME,
  tm_meter TEXT,
  tm_metercode TEXT,
  tm_montior TEXT,
  tm_control TEXT,
  tm_regserial1 TEXT,
  tm_regserial2 TEXT,
  tm_regserial3 TEXT,
  tm_regserial4 TEXT,
  tm_regdate1 DATETIME,
  tm_regdate2 DATETIME,
  tm_regdate3 DATETIME,
  tm_regdate4 DATETIME,
  tm_oktank BIT,
  tm_datetank DATETIME,
  tm_okpaint BIT,
  tm_datepaint DATETIME,
  tm_okgauge BIT,
  tm_dategauge DATETIME,
  tm_okfittings BIT,
  tm_datefittings DATETIME,
  tm_okpigtails BIT,
  tm_datepigtails DATETIME,
  tm_okrelief BIT,
  tm_daterelief DATETIME,
  tm_okleaktest BIT,
  tm_dateleaktest DATETIME,
  tm_okanode BIT,
  tm_dateanode DATETIME,
  tm_bname TEXT,
  tm_dname TEXT,
  tm_hpread TEXT,
  tm_hpdate DATETIME,
  tm_lpread TEXT,
  tm_lpdate DATETIME,
  tm_contract INT DEFAULT 0,
  tm_consumptive INT DEFAULT 0,
  tm_budg TEXT DEFAULT '',
  tm_ctptype TEXT,
  tm_regdatem1 DATETIME,
  tm_regdatem2 DATETIME,
  tm_regdatem3 DATETIME,
  tm_regdatem4 DATETIME,
  tm_days1 INT,
  tm_days2 INT,
  tm_memo3 TEXT DEFAULT '',
  tm_sTank TEXT,
  tm_sGauge TEXT,
  tm_sPaint TEXT,
  tm_sFittings TEXT,
  tm_sLeak TEXT,
  tm_sPigtails TEXT,
  tm_sRelief TEXT,
  tm_sAnode TEXT,
  tm_termCode INT DEFAULT 0,
  tm_item TEXT,
  PRIMARY KEY (tm_account, tm_tank)
);

CREATE TABLE tank_master2 (
  tm_account INT,
  tm_tank INT,
  tm_po TEXT,
  tm_discount INT,
  tm_sDot TEXT,
  tm_dotDate DATETIME,
  tm_undergroundDate DATETIME,
  tm_holdDate DATETIME,
  tm_sTime DATETIME,
  tm_eTime DATETIME,
  tm_Pheld TEXT,
  tm_lastLeakTest INT,
  tm_memo1 TEXT,
  tm_memo2 TEXT,
  PRIMARY KEY (tm_account, tm_tank)
);

CREATE TABLE tax_codes (
  tc_code TEXT,
  tc_loc INT,
  tc_desc TEXT,
  tc_type TEXT,
  tc_rate DOUBLE,
  tc_item TEXT,
  tc_code0 TEXT,
  tc_code1 TEXT,
  tc_code2 TEXT,
  tc_code3 TEXT,
  tc_code4 TEXT,
  tc_code5 TEXT,
  tc_code6 TEXT,
  tc_code7 TEXT,
  tc_code8 TEXT,
  tc_code9 TEXT,
  PRIMARY KEY (tc_code, tc_loc)
);

CREATE TABLE term_codes (
  tc_code INT,
  tc_desc TEXT,
  tc_type TEXT,
  tc_term INT,
  tc_fixed INT,
  PRIMARY KEY (tc_code)
);

CREATE TABLE tran_codes (
  tc_code INT,
  tc_desc TEXT
);

CREATE TABLE tran_types (
  tt_type TEXT,
  tt_desc TEXT
);

CREATE TABLE truck_inspection (
  ti_date DATETIME,
  ti_truck INT,
  ti_driver INT,
  ti_odometer INT,
  ti_time DATETIME,
  ti_defects BIT,
  ti_repairs BIT,
  ti_remarks TEXT,
  ti_item01 BIT,
  ti_item02 BIT,
  ti_item03 BIT,
  ti_item04 BIT,
  ti_item05 BIT,
  ti_item06 BIT,
  ti_item07 BIT,
  ti_item08 BIT,
  ti_item09 BIT,
  ti_item10 BIT,
  ti_item11 BIT,
  ti_item12 BIT,
  ti_item13 BIT,
  ti_item14 BIT,
  ti_item15 BIT,
  ti_item16 BIT,
  ti_item17 BIT,
  ti_item18 BIT,
  ti_item19 BIT,
  ti_item20 BIT,
  ti_item21 BIT,
  ti_item22 BIT,
  ti_item23 BIT,
  ti_item24 BIT,
  ti_item25 BIT,
  ti_item26 BIT,
  ti_item27 BIT,
  ti_item28 BIT,
  ti_item29 BIT,
  ti_item30 BIT,
  ti_item31 BIT,
  ti_item32 BIT,
  ti_item33 BIT,
  ti_item34 BIT,
  ti_item35 BIT,
  ti_item36 BIT,
  ti_item37 BIT,
  ti_item38 BIT,
  ti_item39 BIT,
  ti_item40 BIT,
  ti_item41 BIT,
  ti_item42 BIT,
  ti_item43 BIT,
  ti_item44 BIT,
  ti_item45 BIT,
  ti_item46 BIT,
  ti_item47 BIT,
  ti_item48 BIT,
  ti_item49 BIT,
  ti_item50 BIT,
  ti_modified BIT,
  PRIMARY KEY (ti_date, ti_truck)
);

CREATE TABLE unit_conversion (
  uc_from TEXT,
  uc_to TEXT,
  uc_factor DOUBLE,
  PRIMARY KEY (uc_from, uc_to)
);

CREATE TABLE unit_master (
  um_unit TEXT,
  um_desc TEXT
);

CREATE TABLE VehicleInspectionAnswers (
  vi_Date DATETIME,
  vi_Truck INT,
  vi_Driver TEXT,
  vi_Odometer INT,
  vi_Remarks TEXT,
  vi_Question_1 BIT,
  vi_Question_2 BIT,
  vi_Question_3 BIT,
  vi_Question_4 BIT,
  vi_Question_5 BIT,
  vi_Question_6 BIT,
  vi_Question_7 BIT,
  vi_Question_8 BIT,
  vi_Question_9 BIT,
  vi_Question_10 BIT,
  vi_Question_11 BIT,
  vi_Question_12 BIT,
  vi_Question_13 BIT,
  vi_Question_14 BIT,
  vi_Question_15 BIT,
  vi_Question_16 BIT,
  vi_Question_17 BIT,
  vi_Question_18 BIT,
  vi_Question_19 BIT,
  vi_Question_20 BIT,
  vi_Question_21 BIT,
  vi_Question_22 BIT,
  vi_Question_23 BIT,
  vi_Question_24 BIT,
  vi_Question_25 BIT,
  vi_Question_26 BIT,
  vi_Question_27 BIT,
  vi_Question_28 BIT,
  vi_Question_29 BIT,
  vi_Question_30 BIT,
  vi_Question_31 BIT,
  vi_Question_32 BIT,
  vi_Question_33 BIT,
  vi_Question_34 BIT,
  vi_Question_35 BIT,
  vi_Question_36 BIT,
  vi_Question_37 BIT,
  vi_Question_38 BIT,
  vi_Question_39 BIT,
  vi_Question_40 BIT,
  vi_Question_41 BIT,
  vi_Question_42 BIT,
  vi_Question_43 BIT,
  vi_Question_44 BIT,
  vi_Question_45 BIT,
  vi_Question_46 BIT,
  vi_Question_47 BIT,
  vi_Question_48 BIT,
  vi_Question_49 BIT,
  vi_Question_50 BIT,
  vi_Question_51 BIT,
  vi_Question_52 BIT,
  vi_Question_53 TEXT,
  vi_Question_54 TEXT,
  vi_Question_55 TEXT,
  vi_Question_56 TEXT,
  vi_Question_57 TEXT,
  vi_Question_58 TEXT,
  vi_Question_59 TEXT,
  vi_Question_60 TEXT,
  vi_Question_61 TEXT,
  vi_Question_62 TEXT,
  vi_time DATETIME,
  PRIMARY KEY (vi_Date, vi_Truck)
);

CREATE TABLE VehicleInspectionQuestions (
  ID INT,
  Questions TEXT,
  [1st_Check] TEXT,
  PRIMARY KEY (ID)
);
