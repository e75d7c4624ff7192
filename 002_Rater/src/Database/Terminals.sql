-- The carrier's terminals, each with the zips it serves, and the procedure ServiceTerminals_All
-- that CarrierTerminal.GetTerminal calls. OorD is O (origin), D (destination) or B (both); DorI
-- is D for the carrier's own terminal and I for a partner's.
DROP TABLE IF EXISTS ServiceTerminals;
CREATE TABLE ServiceTerminals (
    Scac VARCHAR(4) NOT NULL,
    TermName VARCHAR(50) NOT NULL,
    TermCode VARCHAR(10) NOT NULL,
    Street1 VARCHAR(50) NOT NULL,
    Street2 VARCHAR(50) NOT NULL,
    City VARCHAR(50) NOT NULL,
    State CHAR(2) NOT NULL,
    Zip VARCHAR(10) NOT NULL,
    Tel VARCHAR(20) NOT NULL,
    TollFree VARCHAR(20) NOT NULL,
    Fax VARCHAR(20) NOT NULL,
    Email VARCHAR(80) NOT NULL,
    Contact VARCHAR(50) NOT NULL,
    ContactTitle VARCHAR(50) NOT NULL,
    DorI CHAR(1) NOT NULL,
    Country CHAR(2) NOT NULL,
    ZipFrom VARCHAR(10) NOT NULL,
    ZipTo VARCHAR(10) NOT NULL,
    OorD CHAR(1) NOT NULL
);

INSERT INTO ServiceTerminals VALUES
('NFLD', 'Northfield Raleigh', 'RAL', '1200 Terminal Road', '', 'RALEIGH', 'NC', '27601', '919-555-0110', '800-555-0110', '919-555-0111', 'ral@northfield.example', 'Dana Price', 'Terminal Manager', 'D', 'US', '27600', '27799', 'B'),
('NFLD', 'Northfield Charlotte', 'CLT', '45 Freight Lane', 'Dock 3', 'CHARLOTTE', 'NC', '28202', '704-555-0120', '800-555-0120', '704-555-0121', 'clt@northfield.example', 'Lee Moore', 'Terminal Manager', 'D', 'US', '28200', '28299', 'B'),
('NFLD', 'Northfield Richmond', 'RIC', '9 Canal Street', '', 'RICHMOND', 'VA', '23219', '804-555-0130', '800-555-0130', '804-555-0131', 'ric@northfield.example', 'Sam Ortiz', 'Dispatcher', 'D', 'US', '23200', '23299', 'B'),
('NFLD', 'Peach State Cartage', 'ATL', '300 Industrial Blvd', '', 'ATLANTA', 'GA', '30303', '404-555-0140', '800-555-0140', '404-555-0141', 'ops@peachcartage.example', 'Kim Hale', 'Operations', 'I', 'US', '30300', '30399', 'B'),
('NFLD', 'Palmetto Freight', 'CAE', '12 Gervais Street', '', 'COLUMBIA', 'SC', '29201', '803-555-0150', '800-555-0150', '803-555-0151', 'ops@palmetto.example', 'Pat Reed', 'Operations', 'I', 'US', '29200', '29299', 'B'),
('NFLD', 'Empire Linehaul', 'NYC', '500 West 30th Street', '', 'NEW YORK', 'NY', '10001', '212-555-0160', '800-555-0160', '212-555-0161', 'ops@empire.example', 'Chris Diaz', 'Operations', 'I', 'US', '10000', '10099', 'B');

DROP PROCEDURE IF EXISTS ServiceTerminals_All;
DELIMITER //
CREATE PROCEDURE ServiceTerminals_All(IN Scac VARCHAR(4), IN City VARCHAR(50), IN State CHAR(2),
                                      IN Zip VARCHAR(10), IN Country CHAR(2), IN OorD CHAR(1))
BEGIN
    -- Empty City, State and Country match any terminal.
    SELECT t.TermName, t.TermCode, t.Street1, t.Street2, t.City, t.State, t.Zip, t.Tel, t.TollFree,
           t.Fax, t.Email, t.Contact, t.ContactTitle, t.DorI
    FROM ServiceTerminals t
    WHERE t.Scac = Scac AND Zip BETWEEN t.ZipFrom AND t.ZipTo AND t.OorD IN (OorD, 'B')
      AND (City = '' OR t.City = City) AND (State = '' OR t.State = State)
      AND (Country = '' OR t.Country = Country)
    ORDER BY t.TermCode;
END //
DELIMITER ;
