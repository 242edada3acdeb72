-- Schema of data.mdb, the program's data file (an MS Access/Jet database in the original).
-- data.mdb is made from this file with sqlite3 at build time: sqlite3 data.mdb < schema.sql
-- Types follow what the code does with each column: DATETIME is read as a DateTime, TEXT as a
-- String, INTEGER as Int64, DOUBLE as Double. Dates in the to-do tables are TEXT ('' = no date).
-- A new file has no SupActNotes row, so the program opens at the activation screen.

BEGIN TRANSACTION;

-- Start-up, reminders, calendar -------------------------------------------------------------

CREATE TABLE SupActNotes (
    ActFlg TEXT NOT NULL DEFAULT 'N',
    ActKey TEXT NOT NULL DEFAULT '',
    ActAtt INTEGER NOT NULL DEFAULT 0,
    ActExp TEXT NOT NULL DEFAULT 'N'
);

CREATE TABLE Details (
    Bride TEXT NOT NULL DEFAULT '',
    Groom TEXT NOT NULL DEFAULT '',
    WedDat DATETIME
);

-- frmReminders grid reads SELECT * by position: 0 ID, 1 Dat, 2 Txt, 3 Start.
CREATE TABLE Remind (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Dat DATETIME NOT NULL DEFAULT '1899-12-30 00:00:00',
    Txt TEXT NOT NULL DEFAULT '',
    Start TEXT NOT NULL DEFAULT 'N'
);

-- frmCountdownCalendar grid reads SELECT * by position: 0 id, 1 date, 2 auto/user, 3 source,
-- 4 task, 5 and 6 hidden, 7 C (CCComFlg), 8 notes.
CREATE TABLE CountdownCalendar (
    CCID INTEGER PRIMARY KEY AUTOINCREMENT,
    CCDate DATETIME NOT NULL DEFAULT '1899-12-30 00:00:00',
    CCAutoUser TEXT NOT NULL DEFAULT '',
    CCAutoSource TEXT NOT NULL DEFAULT '',
    CCText TEXT NOT NULL DEFAULT '',
    CCInclude TEXT NOT NULL DEFAULT 'N',
    CCCatID INTEGER NOT NULL DEFAULT 0,
    CCComFlg TEXT NOT NULL DEFAULT 'N',
    CCNotes TEXT NOT NULL DEFAULT ''
);

-- Categories, suppliers, costs, budget ------------------------------------------------------

CREATE TABLE Category (
    CatID INTEGER PRIMARY KEY AUTOINCREMENT,
    CatNam TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Suppliers (
    SupID INTEGER PRIMARY KEY AUTOINCREMENT,
    SupNam TEXT NOT NULL DEFAULT '',
    SupAdd TEXT NOT NULL DEFAULT '',
    SupPcd TEXT NOT NULL DEFAULT '',
    SupTel TEXT NOT NULL DEFAULT '',
    SupFax TEXT NOT NULL DEFAULT '',
    SupMail TEXT NOT NULL DEFAULT '',
    SupWeb TEXT NOT NULL DEFAULT '',
    SupCon TEXT NOT NULL DEFAULT '',
    SupAddCon TEXT NOT NULL DEFAULT '',
    SupGM TEXT NOT NULL DEFAULT '',
    CatID INTEGER NOT NULL DEFAULT 0,
    SupNotes TEXT NOT NULL DEFAULT ''
);

-- frmSuppliers attachments grid reads SELECT * by position: 0 hidden, 1 file name,
-- 2 description.
CREATE TABLE SupFiles (
    SupID INTEGER NOT NULL DEFAULT 0,
    FilePath TEXT NOT NULL DEFAULT '',
    DocDes TEXT NOT NULL DEFAULT ''
);

-- Every to-do screen's attachments grid reads SELECT * by position: 0 id and 1 CatID hidden,
-- 2 file name, 3 description.
CREATE TABLE ToDoFiles (
    FileID INTEGER PRIMARY KEY AUTOINCREMENT,
    CatID INTEGER NOT NULL DEFAULT 0,
    FilePath TEXT NOT NULL DEFAULT '',
    DocDes TEXT NOT NULL DEFAULT ''
);

-- frmCosts and frmBudgetPlanner read these by name. Dates are TEXT ('' = none); *Paid holds the
-- date paid ('' = unpaid); *BG is 'Y' when the bride and groom pay.
CREATE TABLE Costs (
    CostID INTEGER PRIMARY KEY AUTOINCREMENT,
    TotCos DOUBLE NOT NULL DEFAULT 0,
    DepVal DOUBLE NOT NULL DEFAULT 0,
    RemBal DOUBLE NOT NULL DEFAULT 0,
    SupID INTEGER NOT NULL DEFAULT 0,
    CatID INTEGER NOT NULL DEFAULT 0,
    DepPaidBy TEXT NOT NULL DEFAULT '',
    DepPayBG TEXT NOT NULL DEFAULT 'N',
    DepDue TEXT NOT NULL DEFAULT '',
    DepPaid TEXT NOT NULL DEFAULT '',
    BalPaidBy TEXT NOT NULL DEFAULT '',
    BalPayBG TEXT NOT NULL DEFAULT 'N',
    BalDue TEXT NOT NULL DEFAULT '',
    BalFullPaid TEXT NOT NULL DEFAULT '',
    AddPay1 DOUBLE NOT NULL DEFAULT 0,
    AddPay1By TEXT NOT NULL DEFAULT '',
    AddPay1BG TEXT NOT NULL DEFAULT 'N',
    AddPay1Due TEXT NOT NULL DEFAULT '',
    AddPay1Paid TEXT NOT NULL DEFAULT '',
    AddPay2 DOUBLE NOT NULL DEFAULT 0,
    AddPay2By TEXT NOT NULL DEFAULT '',
    AddPay2BG TEXT NOT NULL DEFAULT 'N',
    AddPay2Due TEXT NOT NULL DEFAULT '',
    AddPay2Paid TEXT NOT NULL DEFAULT '',
    AddPay3 DOUBLE NOT NULL DEFAULT 0,
    AddPay3By TEXT NOT NULL DEFAULT '',
    AddPay3BG TEXT NOT NULL DEFAULT 'N',
    AddPay3Due TEXT NOT NULL DEFAULT '',
    AddPay3Paid TEXT NOT NULL DEFAULT '',
    AddPay4 DOUBLE NOT NULL DEFAULT 0,
    AddPay4By TEXT NOT NULL DEFAULT '',
    AddPay4BG TEXT NOT NULL DEFAULT 'N',
    AddPay4Due TEXT NOT NULL DEFAULT '',
    AddPay4Paid TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Budget (
    CatID INTEGER NOT NULL DEFAULT 0,
    Bud DOUBLE NOT NULL DEFAULT 0,
    Act DOUBLE NOT NULL DEFAULT 0,
    Diff DOUBLE NOT NULL DEFAULT 0,
    Paid DOUBLE NOT NULL DEFAULT 0,
    ToPay DOUBLE NOT NULL DEFAULT 0,
    Opt TEXT NOT NULL DEFAULT 'AUTO'
);

CREATE TABLE BudgetOption (
    BudgetOption TEXT NOT NULL DEFAULT 'AUTO'
);

CREATE TABLE TempBudgetReport (
    CatNam TEXT NOT NULL DEFAULT '',
    CatID INTEGER NOT NULL DEFAULT 0,
    AmountDue DOUBLE NOT NULL DEFAULT 0,
    PayType TEXT NOT NULL DEFAULT '',
    DueDate DATETIME,
    Paid DOUBLE NOT NULL DEFAULT 0,
    ToPay DOUBLE NOT NULL DEFAULT 0
);

-- Guests ------------------------------------------------------------------------------------

-- Ordered so that SELECT * FROM Guests also fits the guest list grid: 1 name, 5 TblNo (the
-- column frmGuests' CellFormatting reads), 11 GuestID. Yes/no fields hold 'Y' or 'N'.
CREATE TABLE Guests (
    GstKey TEXT NOT NULL DEFAULT '',
    GstNam TEXT NOT NULL DEFAULT '',
    Head TEXT NOT NULL DEFAULT '',
    Friend TEXT NOT NULL DEFAULT '',
    Attending TEXT NOT NULL DEFAULT 'N',
    TblNo TEXT NOT NULL DEFAULT '',
    GstTit TEXT NOT NULL DEFAULT '',
    GstAdd TEXT NOT NULL DEFAULT '',
    GstTel TEXT NOT NULL DEFAULT '',
    GstMob TEXT NOT NULL DEFAULT '',
    GstMail TEXT NOT NULL DEFAULT '',
    GuestID INTEGER PRIMARY KEY AUTOINCREMENT,
    GstAltTel TEXT NOT NULL DEFAULT '',
    GstOth TEXT NOT NULL DEFAULT '',
    Gender TEXT NOT NULL DEFAULT '',
    HeadFam TEXT NOT NULL DEFAULT 'N',
    Child TEXT NOT NULL DEFAULT 'N',
    Baby TEXT NOT NULL DEFAULT 'N',
    Accom TEXT NOT NULL DEFAULT 'N',
    AttHen TEXT NOT NULL DEFAULT 'N',
    AttStag TEXT NOT NULL DEFAULT 'N',
    AttReh TEXT NOT NULL DEFAULT 'N',
    AttRehDin TEXT NOT NULL DEFAULT 'N',
    AttCer TEXT NOT NULL DEFAULT 'N',
    AttBrek TEXT NOT NULL DEFAULT 'N',
    AttRec TEXT NOT NULL DEFAULT 'N',
    Veget TEXT NOT NULL DEFAULT 'N',
    Vegan TEXT NOT NULL DEFAULT 'N',
    RSVP TEXT NOT NULL DEFAULT 'N',
    Inv TEXT NOT NULL DEFAULT 'N',
    Gift TEXT NOT NULL DEFAULT ''
);

CREATE TABLE GuestNotes (
    GuestID INTEGER NOT NULL DEFAULT 0,
    Notes TEXT NOT NULL DEFAULT ''
);

CREATE TABLE SeatNotes (
    Notes TEXT NOT NULL DEFAULT ''
);

CREATE TABLE TabSetup (
    TabNum INTEGER NOT NULL DEFAULT 0,
    MaxGuest INTEGER NOT NULL DEFAULT 0
);

-- To-do tables: one row each (saved by DELETE then INSERT) -------------------------------------

CREATE TABLE Venue (
    SupID INTEGER,
    Accom TEXT NOT NULL DEFAULT 'N',
    AccomNot TEXT NOT NULL DEFAULT '',
    Con TEXT NOT NULL DEFAULT 'N',
    ConNot TEXT NOT NULL DEFAULT '',
    Mar TEXT NOT NULL DEFAULT 'N',
    MarNot TEXT NOT NULL DEFAULT '',
    VenueNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Ceremony (
    SupID INTEGER,
    CerLoc TEXT NOT NULL DEFAULT '',
    CerTim TEXT NOT NULL DEFAULT '',
    RegNam TEXT NOT NULL DEFAULT '',
    Vow TEXT NOT NULL DEFAULT '',
    WitNam TEXT NOT NULL DEFAULT '',
    CeremNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Breakfast (
    SupID INTEGER,
    BrekLoc TEXT NOT NULL DEFAULT '',
    BrekTime TEXT NOT NULL DEFAULT '',
    Toast TEXT NOT NULL DEFAULT 'N',
    Speech TEXT NOT NULL DEFAULT '',
    FavDes TEXT NOT NULL DEFAULT '',
    FavNum DOUBLE NOT NULL DEFAULT 0,
    CamDes TEXT NOT NULL DEFAULT '',
    CamNum DOUBLE NOT NULL DEFAULT 0,
    ConDes TEXT NOT NULL DEFAULT '',
    ConNum DOUBLE NOT NULL DEFAULT 0,
    CardDes TEXT NOT NULL DEFAULT '',
    CardNum DOUBLE NOT NULL DEFAULT 0,
    BalDes TEXT NOT NULL DEFAULT '',
    BalNum DOUBLE NOT NULL DEFAULT 0,
    TabDes TEXT NOT NULL DEFAULT '',
    TabNum DOUBLE NOT NULL DEFAULT 0,
    CanDes TEXT NOT NULL DEFAULT '',
    CanNum DOUBLE NOT NULL DEFAULT 0,
    CenDes TEXT NOT NULL DEFAULT '',
    CenNum DOUBLE NOT NULL DEFAULT 0,
    NapDes TEXT NOT NULL DEFAULT '',
    NapNum DOUBLE NOT NULL DEFAULT 0,
    CosDes TEXT NOT NULL DEFAULT '',
    CosNum DOUBLE NOT NULL DEFAULT 0,
    CovDes TEXT NOT NULL DEFAULT '',
    CovNum DOUBLE NOT NULL DEFAULT 0,
    CCovDes TEXT NOT NULL DEFAULT '',
    CCovNum DOUBLE NOT NULL DEFAULT 0,
    Item TEXT NOT NULL DEFAULT '',
    BrekNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Reception (
    SupID INTEGER,
    RecLoc TEXT NOT NULL DEFAULT '',
    RecTim TEXT NOT NULL DEFAULT '',
    Ent TEXT NOT NULL DEFAULT '',
    Decor TEXT NOT NULL DEFAULT '',
    RecNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Cater (
    SupID INTEGER,
    Venue TEXT NOT NULL DEFAULT 'N',
    WRMenu TEXT NOT NULL DEFAULT '',
    WRDrink TEXT NOT NULL DEFAULT '',
    WBMenu TEXT NOT NULL DEFAULT '',
    WBDrink TEXT NOT NULL DEFAULT '',
    RecMenu TEXT NOT NULL DEFAULT '',
    RecDrink TEXT NOT NULL DEFAULT '',
    CatNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT '',
    DelDat TEXT NOT NULL DEFAULT '',
    DelCol TEXT NOT NULL DEFAULT '',
    DelWho TEXT NOT NULL DEFAULT '',
    DelInfo TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Honeymoon (
    SupID INTEGER,
    Dest TEXT NOT NULL DEFAULT '',
    DepDat TEXT NOT NULL DEFAULT '',
    RetDat TEXT NOT NULL DEFAULT '',
    BkRef TEXT NOT NULL DEFAULT '',
    Visa TEXT NOT NULL DEFAULT 'N',
    VisaDet TEXT NOT NULL DEFAULT '',
    WhatVac TEXT NOT NULL DEFAULT '',
    CurReq TEXT NOT NULL DEFAULT '',
    Ins TEXT NOT NULL DEFAULT '',
    InsPolNum TEXT NOT NULL DEFAULT '',
    OutFltNum TEXT NOT NULL DEFAULT '',
    OutAirline TEXT NOT NULL DEFAULT '',
    OutAirport TEXT NOT NULL DEFAULT '',
    OutTerm TEXT NOT NULL DEFAULT '',
    OutDepDat TEXT NOT NULL DEFAULT '',
    OutDepTime TEXT NOT NULL DEFAULT '',
    InFltNum TEXT NOT NULL DEFAULT '',
    InAirline TEXT NOT NULL DEFAULT '',
    InAirport TEXT NOT NULL DEFAULT '',
    InTerm TEXT NOT NULL DEFAULT '',
    InDepDat TEXT NOT NULL DEFAULT '',
    InDepTime TEXT NOT NULL DEFAULT '',
    HoneyNotes TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT '',
    OrdDat TEXT NOT NULL DEFAULT '',
    VacDat TEXT NOT NULL DEFAULT '',
    VacDat2 TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Accom (
    SupID INTEGER,
    AccomNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Music (
    SupID INTEGER,
    CerMusic TEXT NOT NULL DEFAULT '',
    CerMusicNam TEXT NOT NULL DEFAULT '',
    WBMusic TEXT NOT NULL DEFAULT '',
    WBMusicNam TEXT NOT NULL DEFAULT '',
    RecMusic TEXT NOT NULL DEFAULT '',
    RecMusicNam TEXT NOT NULL DEFAULT '',
    MusicNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Transport (
    SupID INTEGER,
    CerBridTrans TEXT NOT NULL DEFAULT '',
    CerGroTrans TEXT NOT NULL DEFAULT '',
    CerOthTrans TEXT NOT NULL DEFAULT '',
    RecBGTrans TEXT NOT NULL DEFAULT '',
    RecOthTrans TEXT NOT NULL DEFAULT '',
    AccBGTrans TEXT NOT NULL DEFAULT '',
    AccOthTrans TEXT NOT NULL DEFAULT '',
    TransportNotes TEXT NOT NULL DEFAULT '',
    TransTime TEXT NOT NULL DEFAULT '',
    TransLoc TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Photo (
    SupID INTEGER,
    Package TEXT NOT NULL DEFAULT '',
    PhotoTime TEXT NOT NULL DEFAULT '',
    PhotoNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT '',
    ProfDat TEXT NOT NULL DEFAULT '',
    OrdDat TEXT NOT NULL DEFAULT '',
    DelDat TEXT NOT NULL DEFAULT '',
    DelCol TEXT NOT NULL DEFAULT '',
    DelWho TEXT NOT NULL DEFAULT '',
    DelInfo TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Video (
    SupID INTEGER,
    Package TEXT NOT NULL DEFAULT '',
    PhotoTime TEXT NOT NULL DEFAULT '',
    PhotoNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT '',
    OrdDat TEXT NOT NULL DEFAULT '',
    DelDat TEXT NOT NULL DEFAULT '',
    DelCol TEXT NOT NULL DEFAULT '',
    DelWho TEXT NOT NULL DEFAULT '',
    DelInfo TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Flowers (
    SupID INTEGER,
    BBouNum DOUBLE NOT NULL DEFAULT 0,
    BBouDes TEXT NOT NULL DEFAULT '',
    BMBouNum DOUBLE NOT NULL DEFAULT 0,
    BMBouDes TEXT NOT NULL DEFAULT '',
    FGPosNum DOUBLE NOT NULL DEFAULT 0,
    FGPosDes TEXT NOT NULL DEFAULT '',
    ButNum DOUBLE NOT NULL DEFAULT 0,
    ButDes TEXT NOT NULL DEFAULT '',
    RegNum DOUBLE NOT NULL DEFAULT 0,
    RegDes TEXT NOT NULL DEFAULT '',
    RecNum DOUBLE NOT NULL DEFAULT 0,
    RecDes TEXT NOT NULL DEFAULT '',
    TableNum DOUBLE NOT NULL DEFAULT 0,
    TableDes TEXT NOT NULL DEFAULT '',
    CakeNum DOUBLE NOT NULL DEFAULT 0,
    CakeDes TEXT NOT NULL DEFAULT '',
    AltarNum DOUBLE NOT NULL DEFAULT 0,
    AltarDes TEXT NOT NULL DEFAULT '',
    PewNum DOUBLE NOT NULL DEFAULT 0,
    PewDes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT '',
    DelDat TEXT NOT NULL DEFAULT '',
    DelCol TEXT NOT NULL DEFAULT '',
    DelWho TEXT NOT NULL DEFAULT '',
    DelInfo TEXT NOT NULL DEFAULT '',
    FlowerNotes TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Rings (
    SupID INTEGER,
    BRingSiz TEXT NOT NULL DEFAULT '',
    BRingTyp TEXT NOT NULL DEFAULT '',
    GRingSiz TEXT NOT NULL DEFAULT '',
    GRingTyp TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT '',
    DelDat TEXT NOT NULL DEFAULT '',
    DelCol TEXT NOT NULL DEFAULT '',
    DelWho TEXT NOT NULL DEFAULT '',
    DelInfo TEXT NOT NULL DEFAULT '',
    RingNotes TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Cake (
    SupID INTEGER,
    TierNum DOUBLE NOT NULL DEFAULT 0,
    Tier1 TEXT NOT NULL DEFAULT '',
    Tier2 TEXT NOT NULL DEFAULT '',
    Tier3 TEXT NOT NULL DEFAULT '',
    Tier4 TEXT NOT NULL DEFAULT '',
    Tier5 TEXT NOT NULL DEFAULT '',
    CakeSt TEXT NOT NULL DEFAULT 'N',
    CakeBox TEXT NOT NULL DEFAULT 'N',
    CakeBoxNum DOUBLE NOT NULL DEFAULT 0,
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT '',
    DelDat TEXT NOT NULL DEFAULT '',
    DelCol TEXT NOT NULL DEFAULT '',
    DelWho TEXT NOT NULL DEFAULT '',
    DelInfo TEXT NOT NULL DEFAULT '',
    CakeNotes TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Stationery (
    SupID INTEGER,
    KeepDatNum DOUBLE NOT NULL DEFAULT 0,
    KeepDatDes TEXT NOT NULL DEFAULT '',
    InvNum DOUBLE NOT NULL DEFAULT 0,
    InvDes TEXT NOT NULL DEFAULT '',
    EInvNum DOUBLE NOT NULL DEFAULT 0,
    EInvDes TEXT NOT NULL DEFAULT '',
    ThankNum DOUBLE NOT NULL DEFAULT 0,
    ThankDes TEXT NOT NULL DEFAULT '',
    PlaceNum DOUBLE NOT NULL DEFAULT 0,
    PlaceDes TEXT NOT NULL DEFAULT '',
    TableNum DOUBLE NOT NULL DEFAULT 0,
    TableDes TEXT NOT NULL DEFAULT '',
    MenuNum DOUBLE NOT NULL DEFAULT 0,
    MenuDes TEXT NOT NULL DEFAULT '',
    OOSNum DOUBLE NOT NULL DEFAULT 0,
    OOSDes TEXT NOT NULL DEFAULT '',
    OtherNum DOUBLE NOT NULL DEFAULT 0,
    OtherDes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT '',
    DelDat TEXT NOT NULL DEFAULT '',
    DelCol TEXT NOT NULL DEFAULT '',
    DelWho TEXT NOT NULL DEFAULT '',
    DelInfo TEXT NOT NULL DEFAULT '',
    StationeryNotes TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Dress (
    SupID INTEGER,
    BDressCos DOUBLE NOT NULL DEFAULT 0,
    BDressDes TEXT NOT NULL DEFAULT '',
    BVeilCos DOUBLE NOT NULL DEFAULT 0,
    BVeilDes TEXT NOT NULL DEFAULT '',
    BTiaCos DOUBLE NOT NULL DEFAULT 0,
    BTiaDes TEXT NOT NULL DEFAULT '',
    BShoeCos DOUBLE NOT NULL DEFAULT 0,
    BShoeDes TEXT NOT NULL DEFAULT '',
    BJewelCos DOUBLE NOT NULL DEFAULT 0,
    BJewelDes TEXT NOT NULL DEFAULT '',
    BLinCos DOUBLE NOT NULL DEFAULT 0,
    BLinDes TEXT NOT NULL DEFAULT '',
    BHairCos DOUBLE NOT NULL DEFAULT 0,
    BHairDes TEXT NOT NULL DEFAULT '',
    BMDressCos DOUBLE NOT NULL DEFAULT 0,
    BMDressNum DOUBLE NOT NULL DEFAULT 0,
    BMDressDes TEXT NOT NULL DEFAULT '',
    BMShoeCos DOUBLE NOT NULL DEFAULT 0,
    BMShoeNum DOUBLE NOT NULL DEFAULT 0,
    BMShoeDes TEXT NOT NULL DEFAULT '',
    BMJewelCos DOUBLE NOT NULL DEFAULT 0,
    BMJewelNum DOUBLE NOT NULL DEFAULT 0,
    BMJewelDes TEXT NOT NULL DEFAULT '',
    BMHairCos DOUBLE NOT NULL DEFAULT 0,
    BMHairNum DOUBLE NOT NULL DEFAULT 0,
    BMHairDes TEXT NOT NULL DEFAULT '',
    OrdDat TEXT NOT NULL DEFAULT '',
    OrdDat2 TEXT NOT NULL DEFAULT '',
    FitDat TEXT NOT NULL DEFAULT '',
    FitDat2 TEXT NOT NULL DEFAULT '',
    AltDat TEXT NOT NULL DEFAULT '',
    AltFitDat TEXT NOT NULL DEFAULT '',
    AltDat2 TEXT NOT NULL DEFAULT '',
    AltFitDat2 TEXT NOT NULL DEFAULT '',
    DelDat TEXT NOT NULL DEFAULT '',
    DelCol TEXT NOT NULL DEFAULT '',
    DelWho TEXT NOT NULL DEFAULT '',
    DelInfo TEXT NOT NULL DEFAULT '',
    DressNotes TEXT NOT NULL DEFAULT ''
);

CREATE TABLE MaleWear (
    SupID INTEGER,
    GroomHB TEXT NOT NULL DEFAULT '',
    GroomDes TEXT NOT NULL DEFAULT '',
    BMHB TEXT NOT NULL DEFAULT '',
    BMNum DOUBLE NOT NULL DEFAULT 0,
    BMDes TEXT NOT NULL DEFAULT '',
    FotBHB TEXT NOT NULL DEFAULT '',
    FotBNum DOUBLE NOT NULL DEFAULT 0,
    FotBDes TEXT NOT NULL DEFAULT '',
    FotGHB TEXT NOT NULL DEFAULT '',
    FotGNum DOUBLE NOT NULL DEFAULT 0,
    FotGDes TEXT NOT NULL DEFAULT '',
    UsherHB TEXT NOT NULL DEFAULT '',
    UsherNum DOUBLE NOT NULL DEFAULT 0,
    UsherDes TEXT NOT NULL DEFAULT '',
    OtherHB TEXT NOT NULL DEFAULT '',
    OtherNum DOUBLE NOT NULL DEFAULT 0,
    OtherDes TEXT NOT NULL DEFAULT '',
    PurDat TEXT NOT NULL DEFAULT '',
    HireBkCon TEXT NOT NULL DEFAULT '',
    DelDat TEXT NOT NULL DEFAULT '',
    RetDat TEXT NOT NULL DEFAULT '',
    DelCol TEXT NOT NULL DEFAULT '',
    DelWho TEXT NOT NULL DEFAULT '',
    RetWho TEXT NOT NULL DEFAULT '',
    DelInfo TEXT NOT NULL DEFAULT '',
    MaleWearNotes TEXT NOT NULL DEFAULT '',
    FitDat TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Hair (
    SupID INTEGER,
    Package TEXT NOT NULL DEFAULT '',
    Style TEXT NOT NULL DEFAULT '',
    BMHair TEXT NOT NULL DEFAULT '',
    MotBHair TEXT NOT NULL DEFAULT '',
    MotGHair TEXT NOT NULL DEFAULT '',
    OtherHair TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT '',
    TrialDat TEXT NOT NULL DEFAULT '',
    TrialDat2 TEXT NOT NULL DEFAULT '',
    TrialDat3 TEXT NOT NULL DEFAULT '',
    TrialDat4 TEXT NOT NULL DEFAULT '',
    TrialDat5 TEXT NOT NULL DEFAULT '',
    HairNotes TEXT NOT NULL DEFAULT '',
    AppTime TEXT NOT NULL DEFAULT '',
    AppLoc TEXT NOT NULL DEFAULT ''
);

-- The program stores Makeup's notes in a column named HairNotes.
CREATE TABLE Makeup (
    SupID INTEGER,
    Package TEXT NOT NULL DEFAULT '',
    Style TEXT NOT NULL DEFAULT '',
    BMMake TEXT NOT NULL DEFAULT '',
    MotBMake TEXT NOT NULL DEFAULT '',
    MotGMake TEXT NOT NULL DEFAULT '',
    OtherMake TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT '',
    TrialDat TEXT NOT NULL DEFAULT '',
    TrialDat2 TEXT NOT NULL DEFAULT '',
    TrialDat3 TEXT NOT NULL DEFAULT '',
    TrialDat4 TEXT NOT NULL DEFAULT '',
    TrialDat5 TEXT NOT NULL DEFAULT '',
    HairNotes TEXT NOT NULL DEFAULT '',
    AppTime TEXT NOT NULL DEFAULT '',
    AppLoc TEXT NOT NULL DEFAULT ''
);

CREATE TABLE License (
    SupID INTEGER,
    LicenseNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Insurance (
    SupID INTEGER,
    InsuranceNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT ''
);

CREATE TABLE GiftList (
    SupID INTEGER,
    ListComp TEXT NOT NULL DEFAULT '',
    MonVou TEXT NOT NULL DEFAULT 'N',
    VouComp TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    OrdDat TEXT NOT NULL DEFAULT '',
    AvailDat TEXT NOT NULL DEFAULT '',
    DelDat TEXT NOT NULL DEFAULT '',
    GiftListNotes TEXT NOT NULL DEFAULT '',
    ListRef TEXT NOT NULL DEFAULT ''
);

CREATE TABLE GiftParty (
    SupID INTEGER,
    BMGiftNam TEXT NOT NULL DEFAULT '',
    BMGiftNum DOUBLE NOT NULL DEFAULT 0,
    BestGiftNam TEXT NOT NULL DEFAULT '',
    BestGiftNum DOUBLE NOT NULL DEFAULT 0,
    UshGiftNam TEXT NOT NULL DEFAULT '',
    UshGiftNum DOUBLE NOT NULL DEFAULT 0,
    MotBGiftNam TEXT NOT NULL DEFAULT '',
    MotBGiftNum DOUBLE NOT NULL DEFAULT 0,
    MotGGiftNam TEXT NOT NULL DEFAULT '',
    MotGGiftNum DOUBLE NOT NULL DEFAULT 0,
    OtherGiftNam TEXT NOT NULL DEFAULT '',
    OtherGiftNum DOUBLE NOT NULL DEFAULT 0,
    PurDat TEXT NOT NULL DEFAULT '',
    DelDat TEXT NOT NULL DEFAULT '',
    DelCol TEXT NOT NULL DEFAULT '',
    DelWho TEXT NOT NULL DEFAULT '',
    DelInfo TEXT NOT NULL DEFAULT '',
    GiftPartyNotes TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Stag (
    SupID INTEGER,
    Chosen TEXT NOT NULL DEFAULT '',
    Dest TEXT NOT NULL DEFAULT '',
    Guests TEXT NOT NULL DEFAULT '',
    Organiser TEXT NOT NULL DEFAULT '',
    PartyNotes TEXT NOT NULL DEFAULT '',
    BkDat TEXT NOT NULL DEFAULT '',
    DepDat TEXT NOT NULL DEFAULT '',
    RetDat TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Hen (
    SupID INTEGER,
    Chosen TEXT NOT NULL DEFAULT '',
    Dest TEXT NOT NULL DEFAULT '',
    Guests TEXT NOT NULL DEFAULT '',
    Organiser TEXT NOT NULL DEFAULT '',
    PartyNotes TEXT NOT NULL DEFAULT '',
    BkDat TEXT NOT NULL DEFAULT '',
    DepDat TEXT NOT NULL DEFAULT '',
    RetDat TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Dinner (
    SupID INTEGER,
    DinnerNotes TEXT NOT NULL DEFAULT '',
    ConDat TEXT NOT NULL DEFAULT '',
    ProvBkDat TEXT NOT NULL DEFAULT '',
    BkCon TEXT NOT NULL DEFAULT ''
);

CREATE TABLE Misc (
    MiscNotes TEXT NOT NULL DEFAULT ''
);

-- Seed rows ---------------------------------------------------------------------------------

-- Categories in frmToDoList's order, named as its labels show them.
INSERT INTO Category (CatID, CatNam) VALUES
    (1, 'Venue'),
    (2, 'Ceremony'),
    (3, 'Wedding Breakfast'),
    (4, 'Reception'),
    (5, 'Catering'),
    (6, 'Honeymoon'),
    (7, 'Wedding Night Accommodation'),
    (8, 'Music'),
    (9, 'Transport'),
    (10, 'Photographer'),
    (11, 'Videographer'),
    (12, 'Flowers'),
    (13, 'Wedding Rings'),
    (14, 'Wedding Cake'),
    (15, 'Stationery'),
    (16, 'Wedding and Bridesmaid Dresses'),
    (17, 'Male Formal Wear'),
    (18, 'Hairdresser'),
    (19, 'Makeup'),
    (20, 'Marriage License'),
    (21, 'Wedding Insurance'),
    (22, 'Gift List'),
    (23, 'Gifts for Members of the Wedding Party'),
    (24, 'Stag Night'),
    (25, 'Hen Night'),
    (26, 'Rehearsal Dinner'),
    (27, 'Miscellaneous');

-- One calendar row per date that UpdateCountDownCalendar updates (it only UPDATEs by
-- CCAutoSource). Jet's zero date, not included, not complete, until the date is set.
INSERT INTO CountdownCalendar (CCDate, CCAutoUser, CCAutoSource, CCText, CCInclude, CCCatID, CCComFlg, CCNotes) VALUES
    ('1899-12-30 00:00:00', 'AUTO', 'Details.WedDat', 'Wedding date', 'N', 0, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Venue.ConDat', 'Venue consultation', 'N', 1, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Venue.ProvBkDat', 'Venue provisionally booked', 'N', 1, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Venue.BkCon', 'Venue booking confirmed', 'N', 1, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Ceremony.ConDat', 'Ceremony consultation', 'N', 2, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Ceremony.ProvBkDat', 'Ceremony provisionally booked', 'N', 2, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Ceremony.BkCon', 'Ceremony booking confirmed', 'N', 2, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Breakfast.ConDat', 'Wedding breakfast consultation', 'N', 3, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Breakfast.ProvBkDat', 'Wedding breakfast provisionally booked', 'N', 3, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Breakfast.BkCon', 'Wedding breakfast booking confirmed', 'N', 3, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Reception.ConDat', 'Reception consultation', 'N', 4, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Reception.ProvBkDat', 'Reception provisionally booked', 'N', 4, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Reception.BkCon', 'Reception booking confirmed', 'N', 4, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Cater.ConDat', 'Catering consultation', 'N', 5, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Cater.ProvBkDat', 'Catering provisionally booked', 'N', 5, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Cater.BkCon', 'Catering booking confirmed', 'N', 5, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Cater.DelDat', 'Catering delivery / collection', 'N', 5, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Honeymoon.BkCon', 'Honeymoon booked', 'N', 6, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Honeymoon.DepDat', 'Honeymoon departure', 'N', 6, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Honeymoon.RetDat', 'Honeymoon return', 'N', 6, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Honeymoon.OrdDat', 'Pick up honeymoon tickets / documents', 'N', 6, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Honeymoon.VacDat', 'Honeymoon vaccinations', 'N', 6, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Honeymoon.VacDat2', 'Honeymoon 2nd vaccinations', 'N', 6, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Accom.ConDat', 'Wedding night accommodation consultation', 'N', 7, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Accom.ProvBkDat', 'Wedding night accommodation provisionally booked', 'N', 7, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Accom.BkCon', 'Wedding night accommodation booking confirmed', 'N', 7, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Music.ConDat', 'Music consultation', 'N', 8, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Music.ProvBkDat', 'Music provisionally booked', 'N', 8, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Music.BkCon', 'Music booking confirmed', 'N', 8, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Transport.ConDat', 'Transport consultation', 'N', 9, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Transport.ProvBkDat', 'Transport provisionally booked', 'N', 9, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Transport.BkCon', 'Transport booking confirmed', 'N', 9, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Photo.ConDat', 'Photographer consultation', 'N', 10, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Photo.ProvBkDat', 'Photographer provisionally booked', 'N', 10, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Photo.BkCon', 'Photographer booking confirmed', 'N', 10, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Photo.ProfDat', 'Photograph proofs delivery / collection', 'N', 10, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Photo.OrdDat', 'Photographs ordered', 'N', 10, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Photo.DelDat', 'Photographs delivery / collection', 'N', 10, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Video.ConDat', 'Videographer consultation', 'N', 11, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Video.ProvBkDat', 'Videographer provisionally booked', 'N', 11, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Video.BkCon', 'Videographer booking confirmed', 'N', 11, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Video.OrdDat', 'Video ordered', 'N', 11, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Video.DelDat', 'Video delivery / collection', 'N', 11, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Flowers.ConDat', 'Flowers consultation', 'N', 12, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Flowers.ProvBkDat', 'Flowers provisionally booked', 'N', 12, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Flowers.BkCon', 'Flowers booking confirmed', 'N', 12, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Flowers.DelDat', 'Flowers delivery / collection', 'N', 12, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Rings.BkCon', 'Wedding rings purchased', 'N', 13, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Rings.DelDat', 'Wedding rings delivery / collection', 'N', 13, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Cake.ConDat', 'Wedding cake consultation', 'N', 14, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Cake.ProvBkDat', 'Wedding cake provisionally booked', 'N', 14, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Cake.BkCon', 'Wedding cake booking confirmed', 'N', 14, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Cake.DelDat', 'Wedding cake delivery / collection', 'N', 14, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Stationery.ConDat', 'Stationery consultation', 'N', 15, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Stationery.ProvBkDat', 'Stationery provisionally booked', 'N', 15, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Stationery.BkCon', 'Stationery booking confirmed', 'N', 15, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Stationery.DelDat', 'Stationery delivery / collection', 'N', 15, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dress.OrdDat', 'Bride''s dress ordered', 'N', 16, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dress.OrdDat2', 'Bridesmaids'' dresses ordered', 'N', 16, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dress.FitDat', 'Bride''s final dress fitting', 'N', 16, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dress.FitDat2', 'Bridesmaids'' final dress fitting', 'N', 16, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dress.AltDat', 'Bride''s dress alterations', 'N', 16, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dress.AltFitDat', 'Bride''s final fitting after alterations', 'N', 16, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dress.AltDat2', 'Bridesmaids'' dress alterations', 'N', 16, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dress.AltFitDat2', 'Bridesmaids'' final fitting after alterations', 'N', 16, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dress.DelDat', 'Dresses delivery / collection', 'N', 16, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'MaleWear.PurDat', 'Male formal wear purchased', 'N', 17, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'MaleWear.FitDat', 'Male formal wear fitting', 'N', 17, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'MaleWear.HireBkCon', 'Male formal wear hire booking confirmed', 'N', 17, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'MaleWear.DelDat', 'Male formal wear delivery / collection', 'N', 17, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'MaleWear.RetDat', 'Male formal wear to be returned', 'N', 17, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Hair.ConDat', 'Hairdresser consultation', 'N', 18, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Hair.ProvBkDat', 'Hairdresser provisionally booked', 'N', 18, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Hair.BkCon', 'Hairdresser booking confirmed', 'N', 18, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Hair.TrialDat', 'Hair trial 1', 'N', 18, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Hair.TrialDat2', 'Hair trial 2', 'N', 18, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Hair.TrialDat3', 'Hair trial 3', 'N', 18, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Hair.TrialDat4', 'Hair trial 4', 'N', 18, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Hair.TrialDat5', 'Hair trial 5', 'N', 18, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Makeup.ConDat', 'Makeup consultation', 'N', 19, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Makeup.ProvBkDat', 'Makeup provisionally booked', 'N', 19, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Makeup.BkCon', 'Makeup booking confirmed', 'N', 19, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Makeup.TrialDat', 'Makeup trial 1', 'N', 19, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Makeup.TrialDat2', 'Makeup trial 2', 'N', 19, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Makeup.TrialDat3', 'Makeup trial 3', 'N', 19, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Makeup.TrialDat4', 'Makeup trial 4', 'N', 19, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Makeup.TrialDat5', 'Makeup trial 5', 'N', 19, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'License.ConDat', 'Marriage license consultation', 'N', 20, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'License.ProvBkDat', 'Marriage license provisionally booked', 'N', 20, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'License.BkCon', 'Marriage license booking confirmed', 'N', 20, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Insurance.ConDat', 'Wedding insurance consultation', 'N', 21, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Insurance.ProvBkDat', 'Wedding insurance provisionally booked', 'N', 21, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Insurance.BkCon', 'Wedding insurance booking confirmed', 'N', 21, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'GiftList.ConDat', 'Gift list consultation', 'N', 22, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'GiftList.OrdDat', 'Gift list created', 'N', 22, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'GiftList.AvailDat', 'Gift list available to guests', 'N', 22, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'GiftList.DelDat', 'Gifts delivered to you', 'N', 22, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'GiftParty.PurDat', 'Wedding party gifts purchased', 'N', 23, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'GiftParty.DelDat', 'Wedding party gifts delivery / collection', 'N', 23, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Stag.BkDat', 'Stag night booked', 'N', 24, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Stag.DepDat', 'Stag night departure', 'N', 24, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Stag.RetDat', 'Stag night return', 'N', 24, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Hen.BkDat', 'Hen night booked', 'N', 25, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Hen.DepDat', 'Hen night departure', 'N', 25, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Hen.RetDat', 'Hen night return', 'N', 25, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dinner.ConDat', 'Rehearsal dinner consultation', 'N', 26, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dinner.ProvBkDat', 'Rehearsal dinner provisionally booked', 'N', 26, 'N', ''),
    ('1899-12-30 00:00:00', 'AUTO', 'Dinner.BkCon', 'Rehearsal dinner booking confirmed', 'N', 26, 'N', '');

COMMIT;
