-- The password generator policies that edit.aspx edits, and the words of its Word Phrases tab.
CREATE TABLE PasswordGenerators (
    GeneratorID INT NOT NULL PRIMARY KEY,
    GeneratorName NVARCHAR(50) NOT NULL,
    GeneratorDescription NVARCHAR(255) NULL,
    NoPasswords INT NULL,
    IncludeAlphaSpecial BIT NOT NULL,
    MinLength INT NULL,
    MaxLength INT NULL,
    LowerCaseChars BIT NOT NULL,
    UpperCaseChars BIT NOT NULL,
    NumberChars BIT NOT NULL,
    IncludeHigherAlphaRatio BIT NOT NULL,
    IncludeAmbiguousChars BIT NOT NULL,
    PG_ExcludeChars NVARCHAR(30) NULL,
    IncludeSpecialChars BIT NOT NULL,
    SpecialChars NVARCHAR(30) NULL,
    IncludeBrackets BIT NOT NULL,
    BracketChars NVARCHAR(15) NULL,
    GeneratePattern BIT NOT NULL,
    Pattern NVARCHAR(30) NULL,
    IncludeWordPhrases BIT NOT NULL,
    NumberOfWords INT NULL,
    MaxWordLength INT NULL,
    PrefixAppend NCHAR(1) NULL,
    SeparateWords NCHAR(1) NULL
);

INSERT INTO PasswordGenerators VALUES (1, 'Staff Passwords', 'Passwords for new staff accounts', 10,
    1, 8, 12, 1, 1, 1, 1, 0, 'xX', 1, '!@#$%&*?', 1, '()[]{}', 0, 'ullllnnss',
    1, 2, 6, 'A', 'D');

CREATE TABLE Words (
    Word NVARCHAR(10) NOT NULL PRIMARY KEY
);

INSERT INTO Words VALUES ('sun'), ('cat'), ('dog'), ('red'), ('sky'), ('tree'), ('blue'), ('fish'),
    ('bird'), ('rain'), ('road'), ('lamp'), ('apple'), ('river'), ('stone'), ('cloud'), ('green'),
    ('house'), ('light'), ('table'), ('garden'), ('window'), ('silver'), ('forest'), ('yellow'),
    ('bridge'), ('morning'), ('balance'), ('kitchen'), ('harvest'), ('evening'), ('mountain'),
    ('elephant'), ('sunshine'), ('umbrella'), ('beautiful'), ('butterfly'), ('chocolate'),
    ('telephone'), ('adventure'), ('basketball'), ('lighthouse'), ('strawberry');
