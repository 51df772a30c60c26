-- Splits a list into a table with one VALUE per item.
IF OBJECT_ID(N'dbo.UTILfn_Split', N'TF') IS NOT NULL DROP FUNCTION dbo.UTILfn_Split;
EXEC (N'CREATE FUNCTION dbo.UTILfn_Split (@List nvarchar(max), @Separator nvarchar(10))
RETURNS @Values TABLE (VALUE nvarchar(4000))
AS
BEGIN
    DECLARE @pos int;
    WHILE LEN(@List) > 0
    BEGIN
        SET @pos = CHARINDEX(@Separator, @List);
        IF @pos = 0
        BEGIN
            INSERT INTO @Values (VALUE) VALUES (LTRIM(RTRIM(@List)));
            SET @List = N'''';
        END
        ELSE
        BEGIN
            INSERT INTO @Values (VALUE) VALUES (LTRIM(RTRIM(LEFT(@List, @pos - 1))));
            SET @List = SUBSTRING(@List, @pos + LEN(@Separator), LEN(@List));
        END
    END
    RETURN;
END');
