-- The quick links and sentencing tabs that an in-court presentation (tblIcpPresentation) shows.
CREATE TABLE tblIcpPresentationQuickLink (
    IcpPresentationQuickLinkID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IcpPresentationID INT NULL,
    ControlName NVARCHAR(255) NULL,
    Caption NVARCHAR(255) NULL,
    Sequence INT NULL,
    Visible BIT NULL
)
GO

CREATE TABLE tblIcpPresentationSentencingTab (
    IcpPresentationSentencingTabID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IcpPresentationID INT NULL,
    TabName NVARCHAR(255) NULL,
    Caption NVARCHAR(255) NULL,
    Sequence INT NULL,
    Visible BIT NULL
)
GO

-- The quick links of presentation 0, shown where no presentation fits: every tab, under the button's own caption.
INSERT INTO tblIcpPresentationQuickLink (IcpPresentationID, ControlName, Caption, Sequence, Visible) VALUES
    (0, 'CourtAppearance', '', 1, 1), (0, 'ProcessActions', '', 2, 1), (0, 'ProsecutorPhase', '', 3, 1),
    (0, 'Sentencing', '', 4, 1), (0, 'Fees', '', 5, 1), (0, 'Dockets', '', 6, 1), (0, 'Motions', '', 7, 1),
    (0, 'Compliances', '', 8, 1), (0, 'Events', '', 9, 1), (0, 'Forms', '', 10, 1), (0, 'Summary', '', 11, 1),
    (0, 'MuniSentencing', '', 12, 1)
GO

-- The statuses each bond type has, and the code that undoes a bond action.
CREATE TABLE tblBondTypeBondStatus (
    BondTypeBondStatusID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BondTypeID INT NULL,
    BondStatusID INT NULL
)
GO
ALTER TABLE tblBondAction ADD UndoBondAction NVARCHAR(255) NULL
GO
