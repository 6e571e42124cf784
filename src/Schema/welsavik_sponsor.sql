-- A sponsor's templates and their fields, in welsavik_<prefix>_sponsor.
CREATE TABLE IF NOT EXISTS Eforms_Templates (
  `ID` INT AUTO_INCREMENT PRIMARY KEY,
  `Path` VARCHAR(255) NOT NULL,
  `Name` VARCHAR(255) NOT NULL
);

CREATE TABLE IF NOT EXISTS Eforms_TemplateFields (
  `Form ID` INT NOT NULL,
  `Field ID` INT NOT NULL,
  `Field Name` VARCHAR(255),
  `Field Type ID` INT,
  `Field Default Value` VARCHAR(255),
  `Custom Field Type ID` INT,
  `pos_X` FLOAT,
  `pos_Y` FLOAT,
  `width` FLOAT,
  `height` FLOAT,
  `isFillable` TINYINT(1),
  `isRequired` TINYINT(1),
  `Field Question Order` INT,
  `Question Text` VARCHAR(256),
  `Option Text` VARCHAR(256),
  `Tab Number` INT,
  `Page Number` INT,
  `DB Link` INT,
  PRIMARY KEY (`Form ID`, `Field ID`)
);
