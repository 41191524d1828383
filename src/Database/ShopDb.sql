-- The shop's database: the tables and columns that Form2 and the three report DataSets use,
-- and the email templates that Form2 reads by fldName. Text fields that Form2 reads into
-- strings are NOT NULL DEFAULT '', since a NULL there would not convert to String.
-- fldShipDate is 'yyyy-MM-dd' text because Form2 matches it with a VarChar parameter.

CREATE TABLE orders (
    id INTEGER PRIMARY KEY,
    fldTimeStamp datetime NULL,
    fldStatus varchar(50) NOT NULL DEFAULT '',
    fldCarrier varchar(50) NOT NULL DEFAULT '',
    fldMethod varchar(50) NOT NULL DEFAULT '',
    fldMethodCode int NOT NULL DEFAULT 0,
    fldShipDate varchar(50) NOT NULL DEFAULT '',
    fldDelivery datetime NULL,
    fldDeliveryDate varchar(50) NULL,
    fldShipped bit NOT NULL DEFAULT 0,
    fldShipResidence bit NOT NULL DEFAULT 0,
    fldShipSaturday bit NOT NULL DEFAULT 0,
    fldSubtotal float NOT NULL DEFAULT 0,
    fldTax float NOT NULL DEFAULT 0,
    fldDiscount float NOT NULL DEFAULT 0,
    fldTotal float NOT NULL DEFAULT 0,
    fldShippingAmount float NULL,
    fldFirst varchar(50) NOT NULL DEFAULT '',
    fldLast varchar(50) NOT NULL DEFAULT '',
    fldEmail varchar(100) NOT NULL DEFAULT '',
    fldPhone varchar(50) NOT NULL DEFAULT '',
    fldAddress1 varchar(100) NOT NULL DEFAULT '',
    fldAddress2 varchar(100) NOT NULL DEFAULT '',
    fldCity varchar(50) NOT NULL DEFAULT '',
    fldState varchar(50) NOT NULL DEFAULT '',
    fldZip varchar(50) NOT NULL DEFAULT '',
    fldShipFirst varchar(50) NOT NULL DEFAULT '',
    fldShipLast varchar(50) NOT NULL DEFAULT '',
    fldShipCompany varchar(50) NOT NULL DEFAULT '',
    fldShipPhone varchar(50) NOT NULL DEFAULT '',
    fldShipAddress1 varchar(100) NOT NULL DEFAULT '',
    fldShipAddress2 varchar(100) NOT NULL DEFAULT '',
    fldShipCity varchar(50) NOT NULL DEFAULT '',
    fldShipState varchar(50) NOT NULL DEFAULT '',
    fldShipZip varchar(50) NOT NULL DEFAULT '',
    fldNote varchar(500) NOT NULL DEFAULT ''
);

CREATE TABLE products (
    id INTEGER PRIMARY KEY,
    fldName varchar(50) NOT NULL DEFAULT ''
);

CREATE TABLE orderitems (
    id INTEGER PRIMARY KEY,
    fldOrder int NOT NULL,
    fldProduct int NOT NULL,
    fldQuantity int NOT NULL DEFAULT 1,
    fldPrice float NOT NULL DEFAULT 0,
    fldWeight float NOT NULL DEFAULT 0,
    fldDryIceWeight float NOT NULL DEFAULT 0
);

-- One row per package. Wholesale rows carry their own box sizes, group and packing text.
CREATE TABLE shipments (
    id INTEGER PRIMARY KEY,
    fldOrder int NOT NULL,
    fldWeight float NOT NULL DEFAULT 0,
    fldDryIceWeight float NOT NULL DEFAULT 0,
    fldDeclaredValue float NOT NULL DEFAULT 0,
    fldWholesaleShipment bit NOT NULL DEFAULT 0,
    fldWholesaleShipmentGroup int NOT NULL DEFAULT 0,
    fldWidth float NOT NULL DEFAULT 0,
    fldHeight float NOT NULL DEFAULT 0,
    fldLength float NOT NULL DEFAULT 0,
    fldShipDetail text NULL,
    fldTracking varchar(50) NULL,
    fldDelivery varchar(50) NULL,
    fldStatus varchar(50) NULL,
    fldPrice float NULL
);

CREATE TABLE emails (
    id INTEGER PRIMARY KEY,
    fldName varchar(50) NOT NULL,
    fldFrom varchar(100) NOT NULL,
    fldSubject varchar(200) NOT NULL,
    fldBody text NOT NULL
);

INSERT INTO emails (fldName, fldFrom, fldSubject, fldBody) VALUES ('Tracking Email', 'shipping@shop.example', 'Your order has shipped',
'Dear ##FIRSTNAME## ##LASTNAME##,

Your order ##ORDERNUM## has shipped by ##SHIPMETHOD##.
Tracking number: ##TRACKINGNUM##
Track it at: ##TRACKINGURL##
Expected delivery: ##DELIVERYDATE##

Thank you for your order.');

INSERT INTO emails (fldName, fldFrom, fldSubject, fldBody) VALUES ('Order Detail', 'shipping@shop.example', 'Packing sheet',
'SHIP TO:
##FIRSTNAME## ##LASTNAME##
##SHIPCOMPANY##
##SHIPADDRESS1##
##SHIPADDRESS2####SHIPCITY##, ##SHIPSTATE## ##SHIPZIP##
##SHIPPHONE##

BILL TO:
##FIRST## ##LAST##
##ADDRESS1##
##ADDRESS2####CITY##, ##STATE## ##ZIP##
##BILLPHONE##

Method: ##SHIPMETHOD##
Delivery: ##SHIPDELIVERY##
Note: ##NOTE##
##SHIPINSTRUCTIONS##
ITEMS:
##ORDERITEMS##');

INSERT INTO emails (fldName, fldFrom, fldSubject, fldBody) VALUES ('Daily Ship Summary', 'reports@shop.example', 'Daily Ship Summary', 'The daily shipment summary is attached.');
INSERT INTO emails (fldName, fldFrom, fldSubject, fldBody) VALUES ('Monthly Ship Summary', 'reports@shop.example', 'Monthly Ship Summary', 'The monthly shipment summary is attached.');
INSERT INTO emails (fldName, fldFrom, fldSubject, fldBody) VALUES ('Daily Fedex Audit', 'reports@shop.example', 'Daily Fedex Audit', 'The daily FedEx audit is attached.');
INSERT INTO emails (fldName, fldFrom, fldSubject, fldBody) VALUES ('Monthly Fedex Audit', 'reports@shop.example', 'Monthly Fedex Audit', 'The monthly FedEx audit is attached.');
INSERT INTO emails (fldName, fldFrom, fldSubject, fldBody) VALUES ('Daily Paypal Summary', 'reports@shop.example', 'Daily Paypal Summary', 'Yesterday''s PayPal order summary is attached.');
INSERT INTO emails (fldName, fldFrom, fldSubject, fldBody) VALUES ('Monthly Paypal Summary', 'reports@shop.example', 'Monthly Paypal Summary', 'The monthly PayPal order summary is attached.');
