-- Scalar functions: the next numeric code of a code table (MAX + 1), NULL while the table holds no code yet
-- (the callers then start at 001 / 000001 and pad the number with Format).

-- next KCODE of a code category (I_BASIC.KEY_COUNT)
CREATE FUNCTION dbo.getBASIC (@SJCODE NVARCHAR(50), @KSEL NVARCHAR(50))
RETURNS INT
AS
BEGIN
    RETURN (SELECT MAX(CAST(KCODE AS INT)) + 1 FROM T_BASIC WHERE SJCODE = @SJCODE AND KSEL = @KSEL)
END
GO

-- next BUYER code (I_BUYER.KEY_COUNT)
CREATE FUNCTION dbo.getBUYER (@SJCODE NVARCHAR(50))
RETURNS INT
AS
BEGIN
    RETURN (SELECT MAX(CAST(BUYER AS INT)) + 1 FROM T_BUYER WHERE SJCODE = @SJCODE)
END
GO

-- next approval route code of an employee (I_DECISION.KEY_COUNT)
CREATE FUNCTION dbo.getDECISION (@SJCODE NVARCHAR(50), @SANO NVARCHAR(50))
RETURNS INT
AS
BEGIN
    RETURN (SELECT MAX(CAST(DCODE AS INT)) + 1 FROM T_DECISION WHERE SJCODE = @SJCODE AND SANO = @SANO)
END
GO

-- next FCODE of the fabrics (I_FABRIC.KEY_COUNT)
CREATE FUNCTION dbo.getFABRIC_GARRORIX (@SJCODE NVARCHAR(50))
RETURNS INT
AS
BEGIN
    RETURN (SELECT MAX(CAST(FCODE AS INT)) + 1 FROM T_FABRIC WHERE SJCODE = @SJCODE)
END
GO

-- 1 where the process @PRCCD is among those a report's 공정 field picks (codes, or names of the process codes 009, comma-separated,
-- perhaps quoted), or the field is empty; else 0
CREATE FUNCTION dbo.isPICKED_PROCESS (@PRCCD NVARCHAR(50), @PICKED NVARCHAR(4000))
RETURNS INT
AS
BEGIN
    RETURN (SELECT CASE WHEN @PICKED = '' OR CHARINDEX(',' + @PRCCD + ',', ',' + REPLACE(REPLACE(@PICKED, '''', ''), ', ', ',') + ',') > 0
                             OR EXISTS (SELECT 1 FROM CALDANOR7171 WHERE K7171_KSEL = '009' AND K7171_KCODE = @PRCCD
                                        AND CHARINDEX(',' + K7171_PROCESS + ',', ',' + REPLACE(REPLACE(@PICKED, '''', ''), ', ', ',') + ',') > 0) THEN 1 ELSE 0 END)
END
GO
