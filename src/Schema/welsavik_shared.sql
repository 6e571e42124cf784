-- The shared lookup tables that fill the form's drop-downs.
CREATE TABLE IF NOT EXISTS Eforms_DBColumns (
  `ID` INT AUTO_INCREMENT PRIMARY KEY,
  `Display Name` VARCHAR(255) NOT NULL,
  `Active` TINYINT(1) NOT NULL DEFAULT 1
);

CREATE TABLE IF NOT EXISTS Eforms_InputTypes (
  `ID` INT AUTO_INCREMENT PRIMARY KEY,
  `Display Type` VARCHAR(255) NOT NULL,
  `Active` TINYINT(1) NOT NULL DEFAULT 1
);

CREATE TABLE IF NOT EXISTS Eforms_CustomFieldTypes (
  `ID` INT AUTO_INCREMENT PRIMARY KEY,
  `Column ID` INT NOT NULL,
  `Display Name` VARCHAR(255) NOT NULL
);
