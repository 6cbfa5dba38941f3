-- Schema of the CMS database (Syrovan CMS) as far as this program's SQL names it: the columns
-- that clsinmate*.vb inserts and selects, the residence rooms that clsresidencerooms.vb lists,
-- and the items, receipts and picking slips that the receipt, refund and picking classes read.
-- Column types follow the SqlDbType of the parameters the program sends for each column.
-- Applies to SQL Server, and to the stand-in with:
--   mono stubs/SqlServer/bin/Release/net48/SqlServer.exe --apply <dataFolder> SyrovanCMS src/Database/SyrovanCMS.sql

CREATE TABLE inmate (
    imsurn int IDENTITY(1,1) PRIMARY KEY,
    prisonnumber varchar(255) NULL,
    surname varchar(255) NULL,
    forenames varchar(255) NULL,
    dob varchar(255) NULL,
    addressline1 varchar(255) NULL,
    addressline2 varchar(255) NULL,
    addresstown varchar(255) NULL,
    addresscounty varchar(255) NULL,
    addresspostcode varchar(255) NULL,
    liveinmate varchar(255) NULL,
    createddate datetime NULL,
    createdby varchar(255) NULL,
    arriveddate datetime NULL,
    ethnicgroup varchar(255) NULL,
    securitywarnings varchar(max) NULL,
    regimeflag varchar(255) NULL,
    medicalflag varchar(255) NULL,
    medicaltext varchar(max) NULL,
    securitytext varchar(max) NULL,
    residencearea varchar(255) NULL,
    residenceroom int NULL,
    credittype varchar(255) NULL,
    receptionnotes varchar(max) NULL,
    dischargetype varchar(255) NULL,
    dischargereason varchar(255) NULL,
    dischargedate datetime NULL,
    dischargeby varchar(255) NULL,
    dischargeto varchar(255) NULL,
    dischargetext varchar(max) NULL,
    dischargeproperty varchar(255) NULL,
    dischargebalances varchar(255) NULL,
    pkdbno int NULL,
    pkscore1 int NULL,
    pkscore2 int NULL,
    age int NULL,
    convremand varchar(255) NULL,
    pkdbname varchar(255) NULL,
    inductioncompleted varchar(255) NULL,
    inductiondate datetime NULL,
    childrecord varchar(255) NULL,
    confirmpregnant varchar(255) NULL,
    confirmdate datetime NULL,
    childcare varchar(255) NULL,
    sex varchar(255) NULL,
    dependencies varchar(255) NULL,
    dependenciesnum int NULL,
    othernames1 varchar(255) NULL,
    othernames2 varchar(255) NULL,
    title varchar(255) NULL,
    cidperson varchar(255) NULL,
    portsref varchar(255) NULL,
    height decimal(18,2) NULL,
    weight decimal(18,2) NULL,
    eyecolour varchar(255) NULL,
    haircolour varchar(255) NULL,
    addresscountry varchar(255) NULL,
    nationality varchar(255) NULL,
    religion varchar(255) NULL,
    offencecategory varchar(255) NULL,
    convictremandstatus varchar(255) NULL,
    pagerno varchar(255) NULL,
    phoneno varchar(255) NULL,
    cashonarrival decimal(18,2) NULL,
    familystatus varchar(255) NULL,
    familyadmission varchar(255) NULL,
    nksurname varchar(255) NULL,
    nkforenames varchar(255) NULL,
    nkrelationship varchar(255) NULL,
    nkpostcode varchar(255) NULL,
    nkhouseno varchar(255) NULL,
    nkaddressline1 varchar(255) NULL,
    nkaddressline2 varchar(255) NULL,
    nkcounty varchar(255) NULL,
    nktown varchar(255) NULL,
    nkcountry varchar(255) NULL,
    addresshouseno varchar(255) NULL,
    languagespoken varchar(255) NULL,
    englishspoken varchar(255) NULL,
    prisonhistory varchar(max) NULL,
    opensecurity varchar(255) NULL,
    fasttrack varchar(255) NULL,
    detaindate datetime NULL,
    portenforcement varchar(255) NULL,
    detentionplace varchar(255) NULL,
    detainingangency varchar(255) NULL,
    escortofficer varchar(255) NULL,
    escortagency varchar(255) NULL,
    stayperiod varchar(255) NULL,
    movementsheet varchar(255) NULL,
    movementref varchar(255) NULL,
    identtype1 varchar(255) NULL,
    identtype2 varchar(255) NULL,
    identtype3 varchar(255) NULL,
    identtype4 varchar(255) NULL,
    identtype5 varchar(255) NULL,
    identdesc1 varchar(255) NULL,
    identdesc2 varchar(255) NULL,
    identdesc3 varchar(255) NULL,
    identdesc4 varchar(255) NULL,
    identdesc5 varchar(255) NULL,
    identheld1 varchar(255) NULL,
    identheld2 varchar(255) NULL,
    identheld3 varchar(255) NULL,
    identheld4 varchar(255) NULL,
    identheld5 varchar(255) NULL,
    advance1 varchar(255) NULL,
    advance2 varchar(255) NULL,
    horef varchar(255) NULL,
    psimsref int NULL,
    corelocation varchar(255) NULL,
    leadimsurn int NULL,
    personalofficer varchar(255) NULL,
    csra varchar(255) NULL,
    csrmp varchar(255) NULL,
    csrmpdate datetime NULL,
    csrmpgov datetime NULL,
    csrmpmonthreview datetime NULL,
    csrmp3monthreview datetime NULL,
    csranotes varchar(max) NULL,
    loansban varchar(255) NULL,
    biolocation varchar(255) NULL,
    oldbookref varchar(255) NULL,
    csrmpgovsignoff varchar(255) NULL,
    vonextissuedate datetime NULL,
    pvonextissuedate datetime NULL,
    eyecolour2 varchar(255) NULL,
    smartcardpin varchar(255) NULL,
    smartcardpindate datetime NULL,
    smartcardpinuser varchar(255) NULL,
    smartcard varchar(255) NULL,
    smartcarddate datetime NULL,
    smartcarduser varchar(255) NULL,
    smartcarddisabled varchar(255) NULL,
    csradate datetime NULL,
    csrasignoffduedate datetime NULL,
    csrasinglecell varchar(255) NULL,
    csrarisktype varchar(255) NULL
);
GO

CREATE TABLE residencerooms (
    residencearea varchar(255) NOT NULL,
    residenceroom int NOT NULL,
    PRIMARY KEY (residencearea, residenceroom)
);
GO

-- Shop items, as the receipt lines name them; barcode may be missing.
CREATE TABLE item (
    itemcode varchar(50) NOT NULL PRIMARY KEY,
    description varchar(255) NULL,
    itemcategory varchar(255) NULL,
    barcode varchar(50) NULL
);
GO

-- Orders and refunds. A refund receipt names the order receipt it refunds in refundreceiptno,
-- and its lines carry negative quantities. pickingid names the picking slip that takes an order.
CREATE TABLE receiptheader (
    receiptno int NOT NULL PRIMARY KEY,
    imsurn int NOT NULL,
    receiptdate datetime NOT NULL,
    refundreceiptno int NULL,
    pickingid uniqueidentifier NULL
);
GO

CREATE TABLE receiptdetails (
    receiptdetailid int IDENTITY(1,1) PRIMARY KEY,
    receiptno int NOT NULL,
    itemcode varchar(50) NOT NULL,
    quantity int NOT NULL,
    price decimal(18,2) NOT NULL
);
GO

-- Picking slips: picked is 0 while the slip is being picked, 1 once it is picked.
CREATE TABLE picking (
    pickingid uniqueidentifier NOT NULL PRIMARY KEY,
    slipno varchar(50) NOT NULL,
    pickingdate datetime NOT NULL,
    picked bit NOT NULL
);
GO
